/*
 * Defines two option sets for a grid column: one for general behavior such as editing, moving,
 * sizing, focus, grouping, sorting and merging, and one for filtering. Both follow the same
 * pattern. Setters ignore unchanged values and otherwise call OnChanged with the property name and
 * the old and new values. Assign copies a same-typed source inside BeginUpdate and EndUpdate. Each
 * class also translates part of its state to and from a ColumnOptions flag set through internal
 * ConvertToOptions and FromOptions. That mapping covers only some properties, so the rest pass
 * through such a round trip untouched.
 */
using System;
using System.Windows.Forms;
using System.ComponentModel;
using System.Reflection;
using DevExpress.Utils;
using DevExpress.Utils.Controls;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Repository;
using DevExpress.Utils.Design;
using DevExpress.XtraGrid.Design;
using DevExpress.XtraGrid;
using DevExpress.Data;
using DevExpress.Utils.Serializing;

namespace DevExpress.XtraGrid.Columns {
	/// <summary>
	/// General column settings: nine plain booleans plus three DefaultBoolean values that allow a
	/// Default state besides True and False.
	/// </summary>
	public class OptionsColumn : DevExpress.XtraGrid.Views.Base.ViewBaseOptions {
		bool allowMove, allowSize, readOnly, allowFocus, fixedWidth, showInCustomizationForm, allowEdit, showCaption, allowIncrementalSearch;
		/// <summary>
		/// All three start at Default, and ConvertToOptions treats Default the same as True.
		/// </summary>
		DefaultBoolean allowMerge, allowSort, allowGroup;
		public OptionsColumn() {
			// Every boolean starts true except readOnly and fixedWidth, matching the DefaultValue
			// attributes on the properties.
			this.showCaption = this.allowIncrementalSearch = this.allowEdit = this.allowMove = this.allowSize = this.allowFocus = true;
			this.readOnly = this.fixedWidth = false;
			this.showInCustomizationForm = true;
			this.allowMerge = this.allowGroup = this.allowSort = DefaultBoolean.Default;
		}
		[DefaultValue(true), XtraSerializableProperty, DXDescription("DevExpress.XtraGrid.Columns.OptionsColumn,ShowCaption")]
		public bool ShowCaption {
			get { return showCaption; }
			set {
				if(ShowCaption == value) return;
				bool prev = ShowCaption;
				showCaption = value;
				OnChanged(new BaseOptionChangedEventArgs("ShowCaption", prev, ShowCaption));
			}
		}
		[XtraSerializableProperty, DefaultValue(true), DXDescription("DevExpress.XtraGrid.Columns.OptionsColumn,AllowEdit")]
		public bool AllowEdit {
			get { return allowEdit; }
			set {
				if(AllowEdit == value) return;
				bool prev = AllowEdit;
				allowEdit = value;
				OnChanged(new BaseOptionChangedEventArgs("AllowEdit", prev, AllowEdit));
			}
		}
		[XtraSerializableProperty, DXDescription("DevExpress.XtraGrid.Columns.OptionsColumn,AllowIncrementalSearch"), DefaultValue(true)]
		public bool AllowIncrementalSearch {
			get { return allowIncrementalSearch; }
			set {
				if(AllowIncrementalSearch == value) return;
				bool prev = AllowIncrementalSearch;
				allowIncrementalSearch = value;
				OnChanged(new BaseOptionChangedEventArgs("AllowIncrementalSearch", prev, AllowIncrementalSearch));
			}
		}
		[XtraSerializableProperty, DefaultValue(true), DXDescription("DevExpress.XtraGrid.Columns.OptionsColumn,AllowMove")]
		public bool AllowMove {
			get { return allowMove; }
			set {
				if(AllowMove == value) return;
				bool prev = AllowMove;
				allowMove = value;
				OnChanged(new BaseOptionChangedEventArgs("AllowMove", prev, AllowMove));
			}
		}
		[XtraSerializableProperty, DefaultValue(DefaultBoolean.Default), DXDescription("DevExpress.XtraGrid.Columns.OptionsColumn,AllowGroup")]
		public DefaultBoolean AllowGroup {
			get { return allowGroup; }
			set {
				// Enum.IsDefined rejects an integer cast to DefaultBoolean that names no member,
				// and throws InvalidEnumArgumentException before any state changes. AllowSort and
				// AllowMerge use the same check.
				if(!Enum.IsDefined(typeof(DefaultBoolean), value)) throw new System.ComponentModel.InvalidEnumArgumentException("value", (int)value, typeof(DefaultBoolean));
				if(AllowGroup == value) return;
				DefaultBoolean prev = AllowGroup;
				allowGroup = value;
				OnChanged(new BaseOptionChangedEventArgs("AllowGroup", prev, AllowGroup));
			}
		}
		[XtraSerializableProperty, DefaultValue(DefaultBoolean.Default), DXDescription("DevExpress.XtraGrid.Columns.OptionsColumn,AllowSort")]
		public DefaultBoolean AllowSort {
			get { return allowSort; }
			set {
				if(!Enum.IsDefined(typeof(DefaultBoolean), value)) throw new System.ComponentModel.InvalidEnumArgumentException("value", (int)value, typeof(DefaultBoolean));
				if(AllowSort == value) return;
				DefaultBoolean prev = AllowSort;
				allowSort = value;
				OnChanged(new BaseOptionChangedEventArgs("AllowSort", prev, AllowSort));
			}
		}
		[XtraSerializableProperty, DefaultValue(DefaultBoolean.Default), DXDescription("DevExpress.XtraGrid.Columns.OptionsColumn,AllowMerge")]
		public DefaultBoolean AllowMerge {
			get { return allowMerge; }
			set {
				if(!Enum.IsDefined(typeof(DefaultBoolean), value)) throw new System.ComponentModel.InvalidEnumArgumentException("value", (int)value, typeof(DefaultBoolean));
				if(AllowMerge == value) return;
				DefaultBoolean prev = AllowMerge;
				allowMerge = value;
				OnChanged(new BaseOptionChangedEventArgs("AllowMerge", prev, AllowMerge));
			}
		}
		[XtraSerializableProperty, DefaultValue(true), DXDescription("DevExpress.XtraGrid.Columns.OptionsColumn,AllowSize")]
		public bool AllowSize {
			get { return allowSize; }
			set {
				if(AllowSize == value) return;
				bool prev = AllowSize;
				allowSize = value;
				OnChanged(new BaseOptionChangedEventArgs("AllowSize", prev, AllowSize));
			}
		}
		[XtraSerializableProperty, DefaultValue(true), DXDescription("DevExpress.XtraGrid.Columns.OptionsColumn,AllowFocus")]
		public bool AllowFocus {
			get { return allowFocus; }
			set {
				if(AllowFocus == value) return;
				bool prev = AllowFocus;
				allowFocus = value;
				OnChanged(new BaseOptionChangedEventArgs("AllowFocus", prev, AllowFocus));
			}
		}
		[XtraSerializableProperty, DefaultValue(false), DXDescription("DevExpress.XtraGrid.Columns.OptionsColumn,ReadOnly")]
		public bool ReadOnly {
			get { return readOnly; }
			set {
				if(ReadOnly == value) return;
				bool prev = ReadOnly;
				readOnly = value;
				OnChanged(new BaseOptionChangedEventArgs("ReadOnly", prev, ReadOnly));
			}
		}
		[XtraSerializableProperty, DefaultValue(false), DXDescription("DevExpress.XtraGrid.Columns.OptionsColumn,FixedWidth")]
		public bool FixedWidth {
			get { return fixedWidth; }
			set {
				if(FixedWidth == value) return;
				bool prev = FixedWidth;
				fixedWidth = value;
				OnChanged(new BaseOptionChangedEventArgs("FixedWidth", prev, FixedWidth));
			}
		}
		[XtraSerializableProperty, DefaultValue(true), DXDescription("DevExpress.XtraGrid.Columns.OptionsColumn,ShowInCustomizationForm")]
		public bool ShowInCustomizationForm {
			get { return showInCustomizationForm; }
			set {
				if(ShowInCustomizationForm == value) return;
				bool prev = ShowInCustomizationForm;
				showInCustomizationForm = value;
				OnChanged(new BaseOptionChangedEventArgs("ShowInCustomizationForm", prev, ShowInCustomizationForm));
			}
		}
		/// <summary>
		/// Writes straight into the fields, so no per-property OnChanged runs. allowMerge is read
		/// from the source's field and the others through its getters. A source of another type has
		/// only its base part copied, and finally still calls EndUpdate.
		/// </summary>
		public override void Assign(BaseOptions options) {
			BeginUpdate();
			try {
				base.Assign(options);
				OptionsColumn opt = options as OptionsColumn;
				if(opt == null) return;
				showCaption = opt.ShowCaption;
				this.allowMerge = opt.allowMerge;
				allowEdit = opt.AllowEdit;
				allowIncrementalSearch = opt.AllowIncrementalSearch;
				allowMove = opt.AllowMove;
				allowGroup = opt.AllowGroup;
				allowSize = opt.AllowSize;
				allowSort = opt.AllowSort;
				readOnly = opt.ReadOnly;
				allowFocus = opt.AllowFocus;
				fixedWidth = opt.FixedWidth;
				showInCustomizationForm = opt.ShowInCustomizationForm;
			}
			finally {
				EndUpdate();
			}
		}
		/// <summary>
		/// Builds a ColumnOptions bit set from the settings. AllowEdit is inverted into
		/// NonEditable. AllowGroup and AllowSort add their flags unless they are exactly False, so
		/// Default and True give the same result. ShowCaption, AllowIncrementalSearch and
		/// AllowMerge have no flag here. Example: the defaults give CanMoved, CanGrouped,
		/// CanSorted, CanResized, CanFocused and ShowInCustomizationForm, with NonEditable,
		/// ReadOnly and FixedWidth absent.
		/// </summary>
		internal ColumnOptions ConvertToOptions() {
			ColumnOptions res = ColumnOptions.None;
			if(!AllowEdit) res |= ColumnOptions.NonEditable;
			if(AllowMove) res |= ColumnOptions.CanMoved;
			if(AllowGroup != DefaultBoolean.False) res |= ColumnOptions.CanGrouped;
			if(AllowSort != DefaultBoolean.False) res |= ColumnOptions.CanSorted;
			if(AllowSize) res |= ColumnOptions.CanResized;
			if(ReadOnly) res |= ColumnOptions.ReadOnly;
			if(AllowFocus) res |= ColumnOptions.CanFocused;
			if(FixedWidth) res |= ColumnOptions.FixedWidth;
			if(ShowInCustomizationForm) res |= ColumnOptions.ShowInCustomizationForm;
			return res;
		}
		/// <summary>
		/// Reverses ConvertToOptions through the public setters, so each property that actually
		/// changes goes through OnChanged, all inside one BeginUpdate/EndUpdate pair. A set
		/// CanGrouped or CanSorted bit becomes Default, not True. So AllowGroup = True comes back
		/// as Default after ConvertToOptions followed by FromOptions. ShowCaption,
		/// AllowIncrementalSearch and AllowMerge keep their current values.
		/// </summary>
		internal void FromOptions(ColumnOptions options) {
			BeginUpdate();
			try {
				// NonEditable is the inverse of AllowEdit, so a clear bit means editing is
				// allowed.
				AllowEdit = (options & ColumnOptions.NonEditable) == 0;
				AllowMove = (options & ColumnOptions.CanMoved) != 0;
				AllowGroup = (options & ColumnOptions.CanGrouped) != 0 ? DefaultBoolean.Default : DefaultBoolean.False;
				AllowSize = (options & ColumnOptions.CanResized) != 0;
				AllowSort = (options & ColumnOptions.CanSorted) != 0 ? DefaultBoolean.Default : DefaultBoolean.False;
				AllowFocus = (options & ColumnOptions.CanFocused) != 0;
				ReadOnly = (options & ColumnOptions.ReadOnly) != 0;
				FixedWidth = (options & ColumnOptions.FixedWidth) != 0;
				ShowInCustomizationForm = (options & ColumnOptions.ShowInCustomizationForm) != 0;
			}
			finally {
				EndUpdate();
			}
		}
	}
	/// <summary>
	/// Per-column filter settings: three booleans, all true by default, and an AutoFilterCondition
	/// that starts at Default.
	/// </summary>
	public class OptionsColumnFilter : DevExpress.XtraGrid.Views.Base.ViewBaseOptions {
		bool allowFilter, allowAutoFilter, immediateUpdateAutoFilter;
		AutoFilterCondition autoFilterCondition;
		public OptionsColumnFilter() {
			this.autoFilterCondition = AutoFilterCondition.Default;
			this.allowFilter = true;
			this.allowAutoFilter = true;
			this.immediateUpdateAutoFilter = true;
		}
		/// <summary>
		/// Same pattern as OptionsColumn.Assign: fields are written directly under
		/// BeginUpdate/EndUpdate, and a source of another type has only its base part copied.
		/// </summary>
		public override void Assign(BaseOptions options) {
			BeginUpdate();
			try {
				base.Assign(options);
				OptionsColumnFilter opt = options as OptionsColumnFilter;
				if(opt == null) return;
				this.autoFilterCondition = opt.AutoFilterCondition;
				this.allowFilter = opt.AllowFilter;
				this.allowAutoFilter = opt.AllowAutoFilter;
				this.immediateUpdateAutoFilter = opt.ImmediateUpdateAutoFilter;
			}
			finally {
				EndUpdate();
			}
		}
		[DefaultValue(true), XtraSerializableProperty, DXDescription("DevExpress.XtraGrid.Columns.OptionsColumnFilter,AllowFilter")]
		public virtual bool AllowFilter {
			get { return allowFilter; }
			set {
				if(AllowFilter == value) return;
				bool prev = AllowFilter;
				allowFilter = value;
				OnChanged(new BaseOptionChangedEventArgs("AllowFilter", prev, AllowFilter));
			}
		}
		[DefaultValue(AutoFilterCondition.Default), XtraSerializableProperty, DXDescription("DevExpress.XtraGrid.Columns.OptionsColumnFilter,AutoFilterCondition")]
		public virtual AutoFilterCondition AutoFilterCondition {
			get { return autoFilterCondition; }
			set {
				if(this.AutoFilterCondition == value) return;
				AutoFilterCondition prev = this.AutoFilterCondition;
				autoFilterCondition = value;
				OnChanged(new BaseOptionChangedEventArgs("AutoFilterCondition", prev, this.AutoFilterCondition));
			}
		}
		[DefaultValue(true), XtraSerializableProperty, DXDescription("DevExpress.XtraGrid.Columns.OptionsColumnFilter,AllowAutoFilter")]
		public virtual bool AllowAutoFilter {
			get { return allowAutoFilter; }
			set {
				if(AllowAutoFilter == value) return;
				bool prev = AllowAutoFilter;
				allowAutoFilter = value;
				OnChanged(new BaseOptionChangedEventArgs("AllowAutoFilter", prev, AllowAutoFilter));
			}
		}
		[DefaultValue(true), XtraSerializableProperty, DXDescription("DevExpress.XtraGrid.Columns.OptionsColumnFilter,ImmediateUpdateAutoFilter")]
		public virtual bool ImmediateUpdateAutoFilter {
			get { return immediateUpdateAutoFilter; }
			set {
				if(ImmediateUpdateAutoFilter == value) return;
				bool prev = ImmediateUpdateAutoFilter;
				immediateUpdateAutoFilter = value;
				OnChanged(new BaseOptionChangedEventArgs("ImmediateUpdateAutoFilter", prev, ImmediateUpdateAutoFilter));
			}
		}
		/// <summary>
		/// Only AllowFilter maps to a flag: false gives None and true gives CanFiltered.
		/// AllowAutoFilter, ImmediateUpdateAutoFilter and AutoFilterCondition are not represented.
		/// </summary>
		internal ColumnOptions ConvertToOptions() {
			if(!AllowFilter) return ColumnOptions.None;
			return ColumnOptions.CanFiltered;
		}
		/// <summary>
		/// Sets only AllowFilter, through its setter, so OnChanged runs once if the CanFiltered bit
		/// differs from the current value. Other bits of options are ignored. There is no
		/// BeginUpdate bracket here, and only one property can change.
		/// </summary>
		internal void FromOptions(ColumnOptions options) {
			AllowFilter = (options & ColumnOptions.CanFiltered) != 0;
		}
	}
}
