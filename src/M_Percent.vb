'**************************************************************************************************
'   Class Name     : M_Percent
'   General Purpose: This class is used by the forms M_NetSalaryDefTaxCompute, M_DefTaxCompute
'                    and M_DefermentScheduleSetup to calculate percentages.  
'
'**************************************************************************************************
Public Class M_Percent
    'Pass in the rate into the sub new
    Public nPercent As Double
    Public nDenominator As Double
    Public nNumerator As Double
    ''' <summary>
    ''' The caller should read the rate and factor fields only when this is True. It stays False if
    ''' the dialog is closed without a valid Compute.
    ''' </summary>
    Public bComputeClick As Boolean
    Public Sub New(ByVal nPercent As Double)
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Default Denominatior and Numerator
        nDenominator = 12
        nNumerator = 12

        'Initialize Values
        txtPercent.Text = nPercent
        ' The factor starts at 12 / 12 whatever rate is passed in.
        txtDenominator.Text = nDenominator
        txtNumerator.Text = nNumerator
        bComputeClick = False

    End Sub

    '**************************************************************************************************
    '   Event Name     : btnCompute_Click
    '   Trigger        : When the btnCompute is clicked.
    '   Parameter      : 1. Object of sender 2. Event of Click Action
    '   Return         : None
    '   Calls          : None
    '   Created        : 210807
    '   Revision       : None
    '
    '
    '**************************************************************************************************
    Private Sub btnCompute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCompute.Click
        ' The rate must lie from 0 to 100 inclusive. Text that does not parse as a number is
        ' rejected.
        If Not IsNumeric(txtPercent.Text) OrElse CDbl(txtPercent.Text) < 0 OrElse CDbl(txtPercent.Text) > 100 Then
            mdiMain.ErrorProvider.SetError(txtPercent, clsError.resourcesError.GetString("PercentErr"))
            Exit Sub
        End If
        ' Negative values are rejected. The caller divides by the numerator, so zero is rejected
        ' there too.
        If Not IsNumeric(txtDenominator.Text) OrElse CDbl(txtDenominator.Text) < 0 Then
            mdiMain.ErrorProvider.SetError(txtDenominator, clsError.resourcesError.GetString("CompanyDivideZero"))
        ElseIf Not IsNumeric(txtNumerator.Text) OrElse CDbl(txtNumerator.Text) <= 0 Then
            mdiMain.ErrorProvider.SetError(txtNumerator, clsError.resourcesError.GetString("CompanyDivideZero"))
        Else
            ' Fields change only after every check passes, just before closing.
            nPercent = CDbl(txtPercent.Text)
            nDenominator = CDbl(txtDenominator.Text)
            nNumerator = CDbl(txtNumerator.Text)
            bComputeClick = True
            Me.Close()
        End If

    End Sub

End Class
