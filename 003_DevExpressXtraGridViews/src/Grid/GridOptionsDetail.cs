/*
 * Holds two option groups for a grid view: master-detail behavior, and which context menus end
 * users may open. Each property setter returns early on an unchanged value; otherwise it stores
 * the value and calls OnChanged with the property name and the old and new values. Assign copies
 * another instance's values straight into the fields inside a BeginUpdate/EndUpdate pair.
 * ConvertFromFlags maps a bit-flag enum onto the properties through their setters.
 * SmartDetailExpandButton is a boolean view over SmartDetailExpandButtonMode, and
 * GetSmartDetailExpandButtonMode resolves Default to CheckDefaultDetail.
 */
namespace DevExpress.XtraGrid.Views.Grid {
    using System;
    using System.ComponentModel;
    using System.Windows.Forms;
    using DevExpress.XtraGrid.Views.Base;
    using DevExpress.XtraGrid.Localization;
    using DevExpress.Utils.Serializing;
    using DevExpress.Utils.Controls;

    public class GridOptionsDetail : ViewBaseOptions {
        private bool allowExpandEmptyDetails;
        private bool allowZoomDetail;
        private bool enableMasterViewMode;
        private bool autoZoomDetail;
        private bool enableDetailToolTip;
        private bool showDetailTabs;
        private bool smartDetailHeight;
        private bool smartDetailExpand;
        private bool allowOnlyOneMasterRowExpanded;
        private DetailExpandButtonMode smartDetailExpandButtonMode;
        /// <summary>
        /// Each value set here matches the DefaultValue attribute on its property, which designer
        /// serialization compares against to decide whether to write a value.
        /// </summary>
        public GridOptionsDetail() {
            this.smartDetailExpand = true;
            this.enableMasterViewMode = true;
            this.smartDetailExpandButtonMode = DetailExpandButtonMode.Default;
            this.allowExpandEmptyDetails = false;
            this.allowZoomDetail = true;
            this.autoZoomDetail = false;
            this.enableDetailToolTip = false;
            this.showDetailTabs = true;
            this.smartDetailHeight = false;
            this.allowOnlyOneMasterRowExpanded=false;
        }
        /// <summary>
        /// The old value is captured before the field is written, so the change event can report
        /// both states.
        /// </summary>
        [XtraSerializableProperty()]
        [Description("Gets or sets a value specifying whether several master rows can be expanded simultaneously."), DefaultValue(false)]
        public virtual bool AllowOnlyOneMasterRowExpanded {
            get { return allowOnlyOneMasterRowExpanded; }
            set {
                if(AllowOnlyOneMasterRowExpanded == value) return;
                bool oldValue = AllowOnlyOneMasterRowExpanded;
                allowOnlyOneMasterRowExpanded = value;
                OnChanged(new BaseOptionChangedEventArgs("AllowOnlyOneMasterRowExpanded", oldValue, AllowOnlyOneMasterRowExpanded));
            }
        }

        /// <summary>
        /// Hidden from designers and serialization and marked obsolete. It stores nothing itself;
        /// it reads and writes SmartDetailExpandButtonMode.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false), EditorBrowsable( EditorBrowsableState.Never ), Obsolete("Use the OptionsDetail.SmartDetailExpandButtonMode property instead.")]
        public virtual bool SmartDetailExpandButton {
            // Reads the resolved mode, so Default (resolved to CheckDefaultDetail) and every mode
            // other than AlwaysEnabled report true.
            get { return GetSmartDetailExpandButtonMode() != DetailExpandButtonMode.AlwaysEnabled; }
            set {
                // The early return keeps a true assignment from overwriting a non-default mode,
                // such as CheckDefaultDetail, with Default.
                if(SmartDetailExpandButton == value) return;
                // Setting true restores Default and setting false picks AlwaysEnabled, the one
                // mode the getter reports as false, so a false assignment reads back as false.
                SmartDetailExpandButtonMode = value ? DetailExpandButtonMode.Default : DetailExpandButtonMode.AlwaysEnabled;
            }
        }

        /// <summary>
        /// Resolves the stored mode for callers: Default becomes CheckDefaultDetail, and every
        /// other value is returned as stored. The public property still reports Default, so
        /// serialization sees the unresolved value.
        /// </summary>
        protected internal virtual DetailExpandButtonMode GetSmartDetailExpandButtonMode(){
            DetailExpandButtonMode mode = SmartDetailExpandButtonMode;
            if(mode == DetailExpandButtonMode.Default)
                return DetailExpandButtonMode.CheckDefaultDetail;
            return mode;
        }
        /// <summary>
        /// Storage behind both mode properties. A change raises one event named
        /// SmartDetailExpandButtonMode, even when the change comes through SmartDetailExpandButton.
        /// </summary>
        [Description("Gets or sets a  value which specifies the manner in which master-detail expand buttons are painted."),
        XtraSerializableProperty(), DefaultValue(DetailExpandButtonMode.Default)]
        public virtual DetailExpandButtonMode SmartDetailExpandButtonMode { 
            get { return smartDetailExpandButtonMode; }
            set {
                if(SmartDetailExpandButtonMode == value) return;
                DetailExpandButtonMode oldValue = SmartDetailExpandButtonMode;
                smartDetailExpandButtonMode = value;
                OnChanged(new BaseOptionChangedEventArgs("SmartDetailExpandButtonMode", oldValue, SmartDetailExpandButtonMode));
            }
        }
        [XtraSerializableProperty(), DefaultValue(true), Description("Gets or sets a value specifying whether a view is automatically scrolled when one of its detail views is expanded, so all rows in that detail view will be displayed.")]
        public virtual bool SmartDetailExpand { 
            get { return smartDetailExpand; }
            set {
                if(SmartDetailExpand == value) return;
                bool oldValue = SmartDetailExpand;
                smartDetailExpand = value;
                OnChanged(new BaseOptionChangedEventArgs("SmartDetailExpand", oldValue, SmartDetailExpand));
            }
        }

        [XtraSerializableProperty(), DefaultValue(false), Description("Gets or sets a value specifying whether master rows can be expanded when details have no data.")]
        public virtual bool AllowExpandEmptyDetails { 
            get { return allowExpandEmptyDetails; }
            set {
                if(AllowExpandEmptyDetails == value) return;
                bool oldValue = AllowExpandEmptyDetails;
                allowExpandEmptyDetails = value;
                OnChanged(new BaseOptionChangedEventArgs("AllowExpandEmptyDetails", oldValue, AllowExpandEmptyDetails));
            }
        }
        [XtraSerializableProperty(), DefaultValue(true), Description("Gets or sets a value specifying whether the view's immediate details can be maximized to fit the entire grid control's area.")]
        public virtual bool AllowZoomDetail { 
            get { return allowZoomDetail; }
            set {
                if(AllowZoomDetail == value) return;
                bool oldValue = AllowZoomDetail;
                allowZoomDetail = value;
                OnChanged(new BaseOptionChangedEventArgs("AllowZoomDetail", oldValue, AllowZoomDetail));
            }
        }

        [XtraSerializableProperty(), DefaultValue(false), Description("Gets or sets a value specifying whether details are automatically maximized to fit the entire grid control's area when corresponding master rows are expanded.")]
        public virtual bool AutoZoomDetail { 
            get { return autoZoomDetail; }
            set {
                if(AutoZoomDetail == value) return;
                bool oldValue = AutoZoomDetail;
                autoZoomDetail = value;
                OnChanged(new BaseOptionChangedEventArgs("AutoZoomDetail", oldValue, AutoZoomDetail));
            }
        }
        
        [XtraSerializableProperty(), DefaultValue(true), Description("Gets or sets a value specifying whether the view's details can be displayed.")]
        public virtual bool EnableMasterViewMode { 
            get { return enableMasterViewMode; }
            set {
                if(EnableMasterViewMode == value) return;
                bool oldValue = EnableMasterViewMode;
                enableMasterViewMode = value;
                OnChanged(new BaseOptionChangedEventArgs("EnableMasterViewMode", oldValue, EnableMasterViewMode));
            }
        }

        [XtraSerializableProperty(), DefaultValue(false), Description("Gets or sets a value specifying whether detail tooltips are enabled.")]
        public virtual bool EnableDetailToolTip {
            get { return enableDetailToolTip; }
            set {
                if(EnableDetailToolTip == value) return;
                bool oldValue = EnableDetailToolTip;
                enableDetailToolTip = value;
                OnChanged(new BaseOptionChangedEventArgs("EnableDetailToolTip", oldValue, EnableDetailToolTip));
            }
        }
        
        [XtraSerializableProperty(), DefaultValue(true), Description("Gets or sets a value specifying whether detail tabs are displayed.")]
        public virtual bool ShowDetailTabs { 
            get { return showDetailTabs; }
            set {
                if(ShowDetailTabs == value) return;
                bool oldValue = ShowDetailTabs;
                showDetailTabs = value;
                OnChanged(new BaseOptionChangedEventArgs("ShowDetailTabs", oldValue, ShowDetailTabs));
            }
        }

        [XtraSerializableProperty(), DefaultValue(false), Description("Reserved for future use.")]
        public virtual bool SmartDetailHeight { 
            get { return smartDetailHeight; }
            set {
                if(SmartDetailHeight == value) return;
                bool oldValue = SmartDetailHeight;
                smartDetailHeight = value;
                OnChanged(new BaseOptionChangedEventArgs("SmartDetailHeight", oldValue, SmartDetailHeight));
            }
        }

        #region Assign & Flags
        /// <summary>
        /// Copies field by field instead of through the setters, so no per-property OnChanged
        /// fires. The finally block runs EndUpdate even when the early return below is taken.
        /// </summary>
        public override void Assign(BaseOptions options) {
            BeginUpdate();
            try {
                // base.Assign runs first, so base-class settings are copied even when options is
                // not a GridOptionsDetail.
                base.Assign(options);
                GridOptionsDetail opt = options as GridOptionsDetail;
                // A source of another options type stops here and leaves this class's own fields
                // unchanged.
                if(opt == null) return;
                allowOnlyOneMasterRowExpanded=opt.AllowOnlyOneMasterRowExpanded;
                // The raw mode is copied, not the resolved one, so a source holding Default still
                // holds Default after the copy.
                this.smartDetailExpandButtonMode = opt.SmartDetailExpandButtonMode;
                this.allowExpandEmptyDetails = opt.AllowExpandEmptyDetails;
                this.allowZoomDetail = opt.AllowZoomDetail;
                this.autoZoomDetail = opt.AutoZoomDetail;
                this.enableDetailToolTip = opt.EnableDetailToolTip;
                this.enableMasterViewMode = opt.EnableMasterViewMode;
                this.showDetailTabs = opt.ShowDetailTabs;
                this.smartDetailHeight = opt.SmartDetailHeight;                
                this.smartDetailExpand = opt.SmartDetailExpand;                
            } finally {
                EndUpdate();
            }
        }

        /// <summary>
        /// Each flag bit sets its property through the setter, so every property whose value flips
        /// raises its own change event, and a clear bit sets false. For example, flags with only
        /// AllowZoomDetail set leave AllowZoomDetail true and turn the other six properties off.
        /// SmartDetailExpand and SmartDetailExpandButtonMode are not mapped and keep their values.
        /// </summary>
        internal void ConvertFromFlags(BehaviorOptionsFlags flags) {
            AllowOnlyOneMasterRowExpanded = ((flags & BehaviorOptionsFlags.AllowOnlyOneMasterRowExpanded) != 0);
            AllowExpandEmptyDetails = ((flags & BehaviorOptionsFlags.AllowExpandEmptyDetails) != 0);
            AllowZoomDetail = ((flags & BehaviorOptionsFlags.AllowZoomDetail) != 0);
            AutoZoomDetail = ((flags & BehaviorOptionsFlags.AutoZoomDetail) != 0);
            EnableDetailToolTip = ((flags & BehaviorOptionsFlags.EnableDetailToolTip) != 0);
            EnableMasterViewMode = ((flags & BehaviorOptionsFlags.EnableMasterViewMode) != 0);
            SmartDetailHeight = ((flags & BehaviorOptionsFlags.SmartDetailHeight) != 0);
        }
        #endregion
    }

    /// <summary>
    /// Three menu switches, all true by default, following the same setter, Assign and flag
    /// patterns as GridOptionsDetail.
    /// </summary>
    public class GridOptionsMenu : ViewBaseOptions {
        private bool enableColumnMenu;
        private bool enableFooterMenu;
        private bool enableGroupPanelMenu;
        public GridOptionsMenu()
            : base() {
            this.enableColumnMenu = true;
            this.enableFooterMenu = true;
            this.enableGroupPanelMenu = true;
        }

        [XtraSerializableProperty(), DefaultValue(true), Description("Gets or sets whether the end users can invoke column header context menus.")]
        public virtual bool EnableColumnMenu {
            get { return enableColumnMenu; }
            set {
                if(EnableColumnMenu == value) return;
                bool oldValue = EnableColumnMenu;
                enableColumnMenu = value;
                OnChanged(new BaseOptionChangedEventArgs("EnableColumnMenu", oldValue, EnableColumnMenu));
            }
        }
        [XtraSerializableProperty(), DefaultValue(true), Description("Gets or sets whether end users can invoke footer context menus. ")]
        public virtual bool EnableFooterMenu {
            get { return enableFooterMenu; }
            set {
                if(EnableFooterMenu == value) return;
                bool oldValue = EnableFooterMenu;
                enableFooterMenu = value;
                OnChanged(new BaseOptionChangedEventArgs("EnableFooterMenu", oldValue, EnableFooterMenu));
            }
        }

        [XtraSerializableProperty(), DefaultValue(true), Description("Gets or sets whether end users can invoke the group panel context menu. ")]
        public virtual bool EnableGroupPanelMenu {
            get { return enableGroupPanelMenu; }
            set {
                if (EnableGroupPanelMenu == value) return;
                bool oldValue = EnableGroupPanelMenu;
                enableGroupPanelMenu = value;
                OnChanged(new BaseOptionChangedEventArgs("EnableGroupPanelMenu", oldValue, EnableGroupPanelMenu));
            }
        }
        /// <summary>
        /// Uses the same bracketed field copy as GridOptionsDetail.Assign. A source that is not a
        /// GridOptionsMenu receives only the base copy.
        /// </summary>
        public override void Assign(BaseOptions options) {
            BeginUpdate();
            try {
                base.Assign(options);
                GridOptionsMenu opt = options as GridOptionsMenu;
                if(opt == null) return;
                this.enableColumnMenu = opt.EnableColumnMenu;
                this.enableFooterMenu = opt.EnableFooterMenu;
                this.enableGroupPanelMenu = opt.EnableGroupPanelMenu;
            } finally {
                EndUpdate();
            }
        }

        /// <summary>
        /// All three properties are covered here. Each goes through its setter, so it raises a
        /// change event only when its value flips.
        /// </summary>
        internal void ConvertFromFlags(MenuOptionsFlags flags) {
            EnableColumnMenu = (flags & MenuOptionsFlags.EnableColumnMenu) != 0;
            EnableFooterMenu = (flags & MenuOptionsFlags.EnableFooterMenu) != 0;
            EnableGroupPanelMenu = (flags & MenuOptionsFlags.EnableGroupPanelMenu) != 0;
        }
    }
}
