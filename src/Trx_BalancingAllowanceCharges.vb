' Declares the designer half of a partial Windows Forms form: it holds per-instance state fields,
' two shared strings, a constructor that builds the controls, and the disposal path for the
' designer's component container. The WithEvents control fields let event handlers attach through
' Handles clauses. InitializeComponent, called from New, creates and lays out those controls.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Trx_BalancingAllowanceCharges
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Created once per form instance by its field initializer, which runs at the start of
    ''' construction, before InitializeComponent is called.
    ''' </summary>
    Dim pclsBalancingAllowanceCharges As New clsBalancingAllowanceCharges
    Private mblnDirty As clsData.Modified
    Private DeleteDirty As Integer
    Private mblnInitialize As clsData.FormInitialize
    ''' <summary>
    ''' Shared, so every instance of this form sees one value that outlives any single instance;
    ''' setting it from one form changes it for all.
    ''' </summary>
    Public Shared gSubCategory As String
    Public Shared gPeriod As String
    Private sSubCat As String
    Private sFYear As String
    Private sFPeriod As String
    Private sFDescription As String
    ''' <summary>
    ''' An Integer field starts at 0 until code assigns it.
    ''' </summary>
    Private TransID As Integer

    ''' <summary>
    ''' InitializeComponent must run here before any control field is read, since until then every
    ''' WithEvents field below is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False when reached from finalization, and then managed objects such as the
        ' component container must not be touched; components stays Nothing if the designer
        ' created none.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Called last, so the base form releases its own resources after the contained components
        ' are gone.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events with Handles clauses; assigning a
    ''' new control to the field moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents lblNonQualiGainLoss As System.Windows.Forms.Label
    Friend WithEvents txtNonQualiNetCarrying As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblNonQualiNetCarry As System.Windows.Forms.Label
    Friend WithEvents lblNonAccDepreciation As System.Windows.Forms.Label
    Friend WithEvents txtNonQualiCost As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblNonQualiCost As System.Windows.Forms.Label
    Friend WithEvents txtNonQualiDisposal As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblNonQualiDisposal As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As FMergeControl.FMerge_NumberBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As FMergeControl.FMerge_NumberBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As FMergeControl.FMerge_NumberBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As FMergeControl.FMerge_NumberBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As FMergeControl.FMerge_NumberBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As FMergeControl.FMerge_NumberBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TextBox8 As FMergeControl.FMerge_NumberBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As FMergeControl.FMerge_ComboBox
    Friend WithEvents CheckBox1 As FMergeControl.FMerge_CheckBox
    Friend WithEvents ComboBox2 As FMergeControl.FMerge_ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ComboBox3 As FMergeControl.FMerge_ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As FMergeControl.FMerge_DatePicker
    Friend WithEvents TextBox9 As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtQualiAccDepreciation As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtNonQualiAccDepreciation As FMergeControl.FMerge_NumberBox
    Friend WithEvents tabBalanceAllowanceCharges As FMergeControl.FMerge_TabControl
    Friend WithEvents txtFinLeaseCA As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblFinLeaseCA As System.Windows.Forms.Label
    Friend WithEvents txtItemDesc As FMergeControl.Fmerge_TextBox
    Friend WithEvents lblMCat As System.Windows.Forms.Label
    Friend WithEvents cboMCat As FMergeControl.FMerge_ComboBox
    ''' <summary>
    ''' A plain Button rather than an FMergeControl type, so its events and properties are those of
    ''' System.Windows.Forms.Button.
    ''' </summary>
    Friend WithEvents btnHeaderEdit As System.Windows.Forms.Button
    Friend WithEvents cmbItemDesc As FMergeControl.FMerge_ComboBox

End Class
