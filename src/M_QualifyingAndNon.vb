' A partial Windows Forms class holding the designer-side declarations for the form: two shared
' string fields, private state for sub-category, year, period and modification tracking, two
' helper class instances, and the WithEvents controls. Its Dispose override releases the designer
' component container before the base form cleans up.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class M_QualifyingAndNon
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared, so a single value is common to every instance of this form and can be read or set
    ''' through the class name without an instance.
    ''' </summary>
    Public Shared gSubCategory As String
    Public Shared gPeriod As String

    ''' <summary>
    ''' Created by field initializers, so each form instance gets its own helper objects before the
    ''' constructor body calls InitializeComponent.
    ''' </summary>
    Private pclsQualifyingAndNon As New clsQualifyingAndNon
    Private pclsComputationDepreciation As New clsComputationDepreciation

    Private sSubCat As String
    Private sFYear As String
    Private sFPeriod As String

    Private mblnDirty As clsData.Modified
    Private DeleteDirty As Integer
    Private mblnInitialize As clsData.FormInitialize

    ''' <summary>
    ''' The Integer literal 1 is implicitly converted, so the field starts as the string "1".
    ''' </summary>
    Private SubClick As String = 1

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit Dispose and not during finalization, and
        ' only if the designer created it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls, and assigning a new control to a
    ''' field moves those handlers to it.
    ''' </summary>
    Friend WithEvents txtNonQualiDepAdditions As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtQualiDepAdditions As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtQualiACDisposal As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtQualiACTransfer As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtNonQualiACTransfer As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtNonQualiACDisposal As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtNonQualiDepTransfer As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtNonQualiDepDisposal As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtQualiDepTransfer As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtQualiDepDisposal As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtNonQualiACHistoricalAdj As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtQualiACHistoricalAdj As FMergeControl.FMerge_NumberBox
    Friend WithEvents tabQualifyingAndNon As FMergeControl.FMerge_TabControl
    Friend WithEvents cmbType As FMergeControl.FMerge_ComboBox
    Friend WithEvents btnQualiPercent As System.Windows.Forms.Button
    Friend WithEvents cmbSubCat As FMergeControl.FMerge_ComboBox
    Friend WithEvents cmbMainCat As FMergeControl.FMerge_ComboBox
    Friend WithEvents lblMCat As System.Windows.Forms.Label
    Friend WithEvents cboPeriod As FMergeControl.FMerge_ComboBox
    Friend WithEvents cboSCat As FMergeControl.FMerge_ComboBox
    Friend WithEvents cboMCat As FMergeControl.FMerge_ComboBox
    Friend WithEvents lblSCat As System.Windows.Forms.Label
    Friend WithEvents chkAllSubCat As System.Windows.Forms.CheckBox
    Friend WithEvents lblP As System.Windows.Forms.Label
    Friend WithEvents chkAllPeriod As System.Windows.Forms.CheckBox
End Class
