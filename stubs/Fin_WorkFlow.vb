' Stand-in for the maker's Fin_WorkFlow library: the property, plant and equipment wizard that
' clsMenu.vb opens modally from the menu entry W_WorkFlow. A plain wizard: a welcome page, then one
' step for each of the program's PPE screens in the order the work is done - Capital Allowance
' Detail, Balancing Allowance/Charges, Tax Written Down, Capital Allowance Summary. Next and Back
' move to a step and open its screen over the wizard until the user closes it; Close ends the
' wizard. The Balancing Allowance/Charges step shows the screen the caller passes (one instance,
' kept for every opening: the wizard never disposes it); the other screens are made by their type
' name in that screen's assembly, as the program's clsData.ShowForm makes its screens.
Namespace Fin_WorkFlow

    Public Class W_WorkFlow
        Inherits Form

        Private Shared ReadOnly pCodes As String() = {"Trx_CapitalAllowanceDetail", "Trx_BalancingAllowanceCharges", "Trx_TaxWrittenDown", "Trx_CapitalAllowanceSum"}
        Private Shared ReadOnly pTitles As String() = {"Capital Allowance Detail", "Balancing Allowance/Charges", "Tax Written Down", "Capital Allowance Summary"}

        Private ReadOnly pWorkFlowForm As Form
        Private ReadOnly pYear As String
        ' -1 is the welcome page, 0 to 3 the steps.
        Private pStep As Integer = -1

        Public lblStep As New Label With {.Location = New Point(12, 12), .Size = New Size(376, 150)}
        Public WithEvents btnBack As New Button With {.Text = "< Back", .Location = New Point(132, 172), .Enabled = False}
        Public WithEvents btnNext As New Button With {.Text = "Next >", .Location = New Point(213, 172)}
        Public WithEvents btnClose As New Button With {.Text = "Close", .Location = New Point(313, 172), .DialogResult = DialogResult.Cancel}

        Public Sub New(ByVal connection As Object, ByVal workFlowForm As Form, ByVal companyId As String, ByVal currentYear As String, ByVal transactionYearType As String)
            pWorkFlowForm = workFlowForm
            pYear = currentYear
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            ClientSize = New Size(400, 207)
            CancelButton = btnClose
            Controls.AddRange(New Control() {lblStep, btnBack, btnNext, btnClose})
            ShowStep()
        End Sub

        Private Sub ShowStep()
            If pStep < 0 Then
                lblStep.Text = "This wizard walks you through the property, plant and equipment screens of financial year " & pYear & ":" & vbCrLf & vbCrLf
            Else
                lblStep.Text = "Step " & (pStep + 1) & " of " & pCodes.Length & ": " & pTitles(pStep) & vbCrLf & vbCrLf
            End If
            For i As Integer = 0 To pCodes.Length - 1
                lblStep.Text &= If(i = pStep, "> ", "   ") & (i + 1) & ". " & pTitles(i) & vbCrLf
            Next
            btnBack.Enabled = pStep >= 0
            btnNext.Enabled = pStep < pCodes.Length - 1
        End Sub

        Private Sub btnBack_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBack.Click, btnNext.Click
            pStep += If(sender Is btnNext, 1, -1)
            ShowStep()
            If pStep >= 0 Then OpenScreen(pCodes(pStep))
        End Sub

        ' Shows the step's screen over the wizard until the user closes it.
        Private Sub OpenScreen(ByVal code As String)
            Dim screen As Form
            If code = pWorkFlowForm.Name Then
                screen = pWorkFlowForm
            Else
                screen = TryCast(pWorkFlowForm.GetType().Assembly.CreateInstance(pWorkFlowForm.GetType().Namespace & "." & code), Form)
            End If
            screen.Tag = code
            screen.StartPosition = FormStartPosition.CenterParent
            screen.ShowDialog(Me)
            ' ShowDialog makes the wizard the screen's owner, and an owner disposes what it owns.
            screen.Owner = Nothing
            If screen IsNot pWorkFlowForm Then screen.Dispose()
        End Sub

    End Class

End Namespace
