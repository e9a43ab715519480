' Sets up the main reporting form's shared state and startup sequence. Field initializers create
' the datasets, counters, progress bar, appearance loader and wait dialog before the constructor
' body runs. The constructor then builds the designer controls, docks the progress bar in the
' status bar, runs InitForm and closes the wait dialog. Dispose releases designer components.
#Region "Imports"

Imports System.IO
Imports dxp.Winclient.Report

#End Region

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "Variables"

    Dim ds As New System.Data.DataSet
    Dim levelSelectflag As Boolean = False
    Dim dslevel As New System.Data.DataSet
    Dim dsColumns As New System.Data.DataSet
    Dim isRelationSet As Boolean = True
    Dim progress As New DevExpress.XtraEditors.ProgressBarControl
    Dim dsRpt As New System.Data.DataSet
    Dim dsleveldata As New System.Data.DataSet
    Dim DsDataExp As New System.Data.DataSet
    Dim GridCnt As Integer = 0
    Dim AdvGridCnt As Integer = 0
    Dim CardCnt As Integer = 0
    Dim ConCnt As Integer = 0
    Dim tboColCust As Boolean = False
    Dim UpdateKey(10) As String
    Dim DsUp As New System.Data.DataSet
    ''' <summary>
    ''' Holds the directory part of the path in Constant.goSvr.dboUser, evaluated once when the form
    ''' is created.
    ''' </summary>
    Dim Tmppath As String = Path.GetDirectoryName(Constant.goSvr.dboUser)
    Dim xapp As New DevExpress.XtraGrid.Design.XAppearances(Application.StartupPath & "\Appearances.xml")
    Dim skinMask As String = "Skin: "
    Dim TmpCon As New System.Data.OleDb.OleDbConnection
    ''' <summary>
    ''' Created during field initialization, so it exists before any constructor code runs.
    ''' </summary>
    Dim dlg As New DevExpress.Utils.WaitDialogForm("Loading Components....", "telleDor Reporting")
#End Region

#Region "Controls"

#End Region

#Region "Form Load"

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Statusbar exists only after InitializeComponent, so this must follow that call.
        Statusbar.Controls.Add(progress)
        SetProgressBar()
        'Add any initialization after the InitializeComponent() call
        InitForm()
        ' Closing here keeps the dialog alive through the whole of InitForm.
        dlg.Close()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer components are released only on explicit disposal, not during finalization.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
#End Region

End Class
