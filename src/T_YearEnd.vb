' Runs a year-end wizard that shows one group box at a time. Each Next or Back click hides every
' panel through WizardInvisible, then docks and shows the target panel and has the wizard helper
' on pclsYearEnd speak a resource string. Going forward, the path runs welcome, backup, period,
' tax rate and then progress. The period and tax rate steps only advance when pclsYearEnd
' validates the form. The tax rate step runs ProcessYearEnd and then starts a shared timer whose
' Tick restarts the application ten seconds later.
Imports FMergeControl.FMerge_DatePickerThm
Public Class T_YearEnd
    Inherits System.Windows.Forms.Form

#Region "Class/Structure level declarations."
    ''' <summary>
    ''' Shared, so one timer serves every instance of this form and keeps running after a form
    ''' closes; its Tick handler is a Shared method and does not touch any form.
    ''' </summary>
    Private Shared RestartTimer As New System.Windows.Forms.Timer
#End Region

#Region "Private"
    '----------------------------------------------------------------------------
    ' Create instance for Year End report class object
    '----------------------------------------------------------------------------
    Private pclsYearEnd As New clsYearEnd
#End Region

#Region "Event Procedures & Business object"

#Region "Form Load Event"
    '************************************************************//
    '* Purpose :   Form unload event
    '************************************************************//

    Private Sub T_YearEnd_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Uses the same empty-string, True call that the Finish path makes, so every way out of
        ' the form issues it.
        pclsYearEnd.pclsWizard.gf_LoadMSAgent("", "", True)
    End Sub
    '************************************************************//
    '* Purpose :   Form load event
    '************************************************************//
    Private Sub T_YearEnd_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Typical Form Initializations
        Me.AllowTransparency = True
        Me.DoubleBuffered = True

        pclsYearEnd.gf_IntializeForm(Me)

        ' Setting the data maximum length
        pclsYearEnd.gf_SetMaxlength(Me, "", Nothing)

        'Set panels visibility
        WizardInvisible()

        ' The welcome panel is the starting point; every other panel stays hidden until a button
        ' moves the wizard.
        With grpbWelcome
            .Visible = True
            .Dock = DockStyle.Fill
            .BackColor = Color.Transparent
        End With

        ' Removing before adding keeps exactly one Tick subscription on the shared timer, even if
        ' the form is loaded again. Removing a handler that is not attached does nothing, so the
        ' first load is unaffected.
        RemoveHandler RestartTimer.Tick, AddressOf TimerEventProcessor
        AddHandler RestartTimer.Tick, AddressOf TimerEventProcessor

    End Sub
#End Region

#Region "Wizard Control Panel"

    ''' <summary>
    ''' Picks the step by the clicked button's Name, read late-bound from sender. btnSelPeriodNext
    ''' and btnTaxIncentiveNext have empty cases, and btnProgressNext has no case, so clicking any
    ''' of them changes nothing.
    ''' </summary>
    Private Sub WizardNextButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWelcomeNext.Click, btnNoDefPeriodNext.Click, btnYesDefPeriodNext.Click, btnBackupNext.Click, btnSelPeriodNext.Click, btnTaxRateNext.Click, btnTaxIncentiveNext.Click, btnFinish.Click, btnProgressNext.Click

        Select Case sender.name
            Case "btnWelcomeNext"

                'Clear all the panel before load new wizard panel
                WizardInvisible()
                pclsYearEnd.pclsWizard.gf_LoadMSAgent("Explain", clsError.resourcesError.GetString _
                                  ("BackupDb"), False)
                With grpbBackup
                    .Visible = True
                    .Dock = DockStyle.Fill
                    .BackColor = Color.Transparent
                End With
            Case "btnBackupNext"

                WizardInvisible()
                pclsYearEnd.pclsWizard.gf_LoadMSAgent("GestureLeft", clsError.resourcesError.GetString("Period"), False)

                With grpbYesDefPeriod
                    .Visible = True
                    .Dock = DockStyle.Fill
                    .BackColor = Color.Transparent
                End With

            Case "btnSelPeriodNext"

            Case "btnYesDefPeriodNext"

                ' Both the existing-year check and validation must return True. If either fails,
                ' WizardInvisible is never reached, so the period panel stays on screen for
                ' correction.
                If pclsYearEnd.CheckExistingYear(Me) Then
                    If pclsYearEnd.gf_Validate(Me) = True Then

                        ' Make others group box invisible
                        WizardInvisible()

                        pclsYearEnd.pclsWizard.gf_LoadMSAgent("GestureLeft", clsError.resourcesError.GetString _
                                                ("YearEndTaxRate"), False)

                        'Move to next group box
                        With grpbTaxRate
                            .Visible = True
                            .Dock = DockStyle.Fill
                            .BackColor = Color.Transparent
                            .Refresh()
                        End With

                    End If
                End If
            ' Unlike the default-period path, this path skips the existing-year check and only
            ' validates.
            Case "btnNoDefPeriodNext"

                If pclsYearEnd.gf_Validate(Me) = True Then

                    ' Make others group box invisible
                    WizardInvisible()

                    pclsYearEnd.pclsWizard.gf_LoadMSAgent("GestureLeft", clsError.resourcesError.GetString("YearEndTaxRate"), False)

                    'Move to next group box
                    With grpbTaxRate
                        .Visible = True
                        .Dock = DockStyle.Fill
                        .BackColor = Color.Transparent
                        .Refresh()
                    End With

                End If
            Case "btnTaxRateNext"

                ' After validation, the progress panel is shown and refreshed before
                ' ProcessYearEnd is called. ProcessYearEnd runs on this UI thread, so the panel is
                ' painted before the work starts.
                If pclsYearEnd.gf_Validate(Me) = True Then


                    ' Make others group box invisible
                    WizardInvisible()

                    With grpbProgress
                        .Visible = True
                        .Dock = DockStyle.Fill
                        .BackColor = Color.Transparent
                        .Refresh()
                    End With

                    'Generation begin
                    pclsYearEnd.ProcessYearEnd(Me)

                    'Countdown to restart software
                    RestartTimer.Interval = 10000
                    RestartTimer.Start()
                End If
            Case "btnTaxIncentiveNext"

            Case "btnFinish"
                pclsYearEnd.pclsWizard.gf_LoadMSAgent("", "", True)
                ' Closes the form marked clean, after the wizard helper has received its closing
                ' call.
                clsData.gf_CloseForm(Me, clsData.Modified.Clean)

        End Select

    End Sub
    ''' <summary>
    ''' Back moves one step toward the start: backup to welcome, default period to backup,
    ''' no-default period to period selection, tax rate to default period, and progress to tax rate.
    ''' Cancel on the welcome panel closes the form instead.
    ''' </summary>
    Private Sub WizardBackButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBackupBack.Click, btnNoDefPeriodBack.Click, btnYesDefPeriodBack.Click, btnSelPeriodBack.Click, btnSelPeriodBack.Click, btnTaxRateBack.Click, btnTaxIncentiveBack.Click, btnProgressBack.Click, btnWelcomeCancel.Click

        Select Case sender.name
            Case "btnWelcomeCancel"
                clsData.gf_CloseForm(Me, clsData.Modified.Clean)
                Return

            Case "btnBackupBack"

                WizardInvisible()
                pclsYearEnd.pclsWizard.gf_LoadMSAgent("GestureLeft", clsError.resourcesError.GetString("Welcome"), False)

                With grpbWelcome
                    .Visible = True
                    .Dock = DockStyle.Fill
                    .BackColor = Color.Transparent
                End With
            Case "btnSelPeriodBack"

            Case "btnYesDefPeriodBack"
                WizardInvisible()

                pclsYearEnd.pclsWizard.gf_LoadMSAgent("Explain", clsError.resourcesError.GetString("BackupDb"), False)

                With grpbBackup
                    .Visible = True
                    .Dock = DockStyle.Fill
                    .BackColor = Color.Transparent
                End With

            ' Returns to the period selection panel, which no Next case in this form ever shows.
            Case "btnNoDefPeriodBack"
                WizardInvisible()

                pclsYearEnd.pclsWizard.gf_LoadMSAgent("Explain", clsError.resourcesError.GetString("SelPeriod"), False)

                With grpbPeriodSel
                    .Visible = True
                    .Dock = DockStyle.Fill
                    .BackColor = Color.Transparent
                End With

            Case "btnTaxRateBack"

                ' Make others group box invisible
                WizardInvisible()

                pclsYearEnd.pclsWizard.gf_LoadMSAgent("GestureLeft", clsError.resourcesError.GetString("Period"), False)

                With grpbYesDefPeriod
                    .Visible = True
                    .Dock = DockStyle.Fill
                    .BackColor = Color.Transparent
                End With

            Case "btnTaxIncentiveBack"
                ' Make others group box invisible
                WizardInvisible()

            ' Shows the tax rate panel again, but ProcessYearEnd has already run by the time the
            ' progress panel is visible, and the restart timer has already been started.
            Case "btnProgressBack"

                ' Make others group box invisible
                WizardInvisible()

                pclsYearEnd.pclsWizard.gf_LoadMSAgent("Explain", clsError.resourcesError.GetString("YearEndTaxRate"), False)

                With grpbTaxRate
                    .Visible = True
                    .Dock = DockStyle.Fill
                    .BackColor = Color.Transparent
                End With

        End Select

    End Sub

    Private Sub Field_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtAverageTaxRate.Enter, txtAboveTaxRate.Enter, txtFromTaxRate.Enter, txtITASI.Enter, txtRestrictRASI.Enter, txtToChargeableIncome.Enter, dtpEndDate.Enter, dtpStartDate.Enter, txtFiscalYear.Enter
    End Sub

    ''' <summary>
    ''' Hides all nine panels so that callers can then show exactly one.
    ''' </summary>
    Private Sub WizardInvisible()

        ' Make others group box invisible
        grpbWelcome.Visible = False 'Welcome
        grpbYesDefPeriod.Visible = False 'Period Selection
        grpbProgress.Visible = False 'Progress
        grpbFinish.Visible = False
        grpbPeriodSel.Visible = False
        grpbNoDefPeriod.Visible = False
        grpbBackup.Visible = False
        grpbTaxRate.Visible = False
        grpbTaxIncentive.Visible = False

    End Sub

#End Region

#Region "Country Event "

    Private Sub txtToChargeableIncome_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtToChargeableIncome.Validated
        ' Runs on Validated, so it fires only after focus leaves the field and validation
        ' succeeds. The "above" band then starts from the same figure the user typed as the upper
        ' bound of the "to" band.
        txtAboveChargeableIncome.Text = txtToChargeableIncome.Text
    End Sub

#End Region

    '************************************************************\\
    '* Purpose :   Restart the application
    '************************************************************\\
    Private Shared Sub TimerEventProcessor(ByVal myObject As Object, ByVal myEventArgs As EventArgs)

        ' Stopping first prevents another Tick from firing while the restart is under way.
        RestartTimer.Stop()
        ' Application.Restart closes the application and starts a new instance of it.
        Application.Restart()

    End Sub

#End Region

    Private Sub btnBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowse.Click

        ' The chosen folder path goes into txtLocation; Cancel leaves the existing text as it was.
        Dim result As DialogResult = FolderBrowserDialog.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            txtLocation.Text = FolderBrowserDialog.SelectedPath
        ElseIf result = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

    End Sub

End Class
