Public Class M_FinanceLeaseCreditor

    ''' <summary>
    ''' Shared across all instances: other code can set gSubCategory and gPeriod before opening this
    ''' form so it goes straight to that sub category and period. The double-click handler clears
    ''' both after use.
    ''' </summary>
    Public Shared gSubCategory As String
    Public Shared gPeriod As String

#Region "Global Variable"

    Private pclsFinanceLeaseCreditor As New clsFinanceLeaseCreditor     'clsFinaceLeaseCreditor    
    Private sItemDesc, sSubCat, sFYear, sFPeriod As String              'Declare the primary field here
    Private mblnDirty As clsData.Modified                               'Declare the form modification state here
    Private mblnInitialize As clsData.FormInitialize                    'Declare the form initialization here
    Private DeleteDirty As Integer

#End Region

#Region "Form Load"

    Private Sub M_FinanceLeaseCreditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Start form Initialization
        mblnInitialize = clsData.FormInitialize.InitializeStart

        'Start form Initialization
        mblnInitialize = clsData.FormInitialize.InitializeStart

        'To set the maximum length of all textboxs and numberboxs
        pclsFinanceLeaseCreditor.gf_SetMaxlength(Me, "M_FinanceLeaseCreditor", Nothing)

        'intialize the form
        pclsFinanceLeaseCreditor.gf_IntializeForm(Me, False)
        'End form Initialization
        mblnInitialize = clsData.FormInitialize.InitializeEnd

        'first the form is clean form, the form must be assign to 0
        mblnDirty = clsData.Modified.Clean

        ' Both values must be set. The double-click handler is reused with Nothing arguments, and
        ' because gSubCategory is set it searches the grid rather than using CurrentRow.
        If gSubCategory <> "" And gPeriod <> "" Then

            dgFinanceLeaseCreditor_DoubleClick(Nothing, Nothing)

        End If

    End Sub

#End Region

#Region "Toolbar_Click"

    ''' <summary>
    ''' Process control of when the user press the toolbar button, it will activate the image to let user know that the 
    ''' action is running.
    ''' </summary>
    ''' <param name="sender">the object of the toolbar that is click</param>
    ''' <param name="e">contains the event data</param>
    ''' <remarks></remarks>

    Private Sub ToolBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles NewToolStripButton.Click, SaveToolStripButton.Click, CloseToolStripButton.Click, _
        DeleteToolStripButton.Click

        Dim RetValue As Integer

        ' The button is picked by its Name string through late binding, so renaming a toolbar
        ' button silently drops it from this Select.
        Select Case sender.name

            Case "SaveToolStripButton"

                'if SaveToolBarButton is clicked

                If tabInfo.SelectedIndex = 0 Then Exit Sub
                ' ToolBar_Click is also called directly from the Close case and from
                ' tabpDetails_Leave. Those calls skip the button's own Enabled state, so this
                ' check stops them.
                If Not SaveToolStripButton.Enabled Then Exit Sub

                'This code is used when the page does not have the record exist, should not be able to
                'save.
                If cmbSubCat.Items.Count <= 0 Then
                    ' With no sub category loaded there is no record key to save under, so the
                    ' save stops here.
                    gclsError.gf_ErrorHandler("FinLeaseSubCatSave", MessageBoxButtons.OK, MessageBoxIcon.Information, True)
                    Exit Sub
                End If

                'check validate for save button click.
                If pclsFinanceLeaseCreditor.gf_Validate(Me) = True Then

                    'Save the record
                    pclsFinanceLeaseCreditor.gf_SaveRecord(Me, cmbItemDesc.Text, cmbSubCat.SelectedValue, cmbPeriod.SelectedValue)

                    'reinitialize again
                    pclsFinanceLeaseCreditor.gf_IntializeForm(Me, False)

                    'clear the form
                    pclsFinanceLeaseCreditor.gf_ClearForm(Me)

                    'now the form become clean.
                    mblnDirty = clsData.Modified.Clean

                    ' Setting mblnDirty to Clean before switching tabs matters: leaving the
                    ' details tab runs tabpDetails_Leave, which passes mblnDirty to gf_CloseForm.
                    ' Selecting the summary tab also runs Case 0 of tabQualifyingAndNon_Selected,
                    ' which reinitialises and clears the form again.
                    tabDetails.SelectTab("tabpPrincipal")

                    tabInfo.SelectTab("tabpSummary")

                End If

            ' Selecting the details tab below runs Case 1 of tabQualifyingAndNon_Selected, which
            ' loads the "NextPeriod" data for the current sub category and item.
            Case "NewToolStripButton"
                'if the NewToolStripButton is clicked

                sItemDesc = ""
                sSubCat = ""
                sFPeriod = ""

                'clear the form
                pclsFinanceLeaseCreditor.gf_ClearForm(Me)

                tabDetails.SelectTab("tabpPrincipal")

                ' Process control of when the user press the new button, it navigate to details tab.
                tabInfo.SelectTab("tabpDetails")

                'to clean the form again
                mblnDirty = clsData.Modified.Clean

            Case "DeleteToolStripButton"

                'if DeleteToolStripButton is clicked

                If cmbSubCat.SelectedValue Is Nothing Then Exit Sub

                ' Delete only works from the details tab, where the combos hold the record key.
                If tabInfo.SelectedIndex = 0 Then Exit Sub

                'Check the record, if the record exist then it will be return a value else return value 0.
                RetValue = pclsFinanceLeaseCreditor.gf_CheckRow(Me, cmbItemDesc.SelectedValue, cmbSubCat.SelectedValue, cmbPeriod.SelectedValue)

                'Checking of the data whether or not it is exist in the database before data retrieval 
                If RetValue = 0 Then

                    'Prompt the user if click save and data is not in the database
                    clsData.gf_CheckInfo(clsData.Modified.Dirty)

                    ' A return of 0 means no stored row matches, so nothing is deleted.
                    Exit Sub

                End If

                'Prompt when the user click delete button
                ' Process control of when the user press the delete button, it will delete the row data that wish to be deleted.
                If clsData.gf_DeleteInfo(clsData.Modified.Dirty, False) = Windows.Forms.DialogResult.Yes Then

                    ' The arguments are item, period, sub category. This differs from
                    ' gf_SaveRecord, which takes item, sub category, period.
                    pclsFinanceLeaseCreditor.gf_DeleteRecord(cmbItemDesc.Text, cmbPeriod.SelectedValue, cmbSubCat.SelectedValue)

                    pclsFinanceLeaseCreditor.gf_IntializeForm(Me, False)

                    'Clear Form
                    pclsFinanceLeaseCreditor.gf_ClearForm(Me)

                    'Reset the form
                    mblnDirty = clsData.Modified.Clean

                    tabDetails.SelectTab("tabpPrincipal")

                    tabInfo.SelectTab("tabpSummary")

                End If

            Case "CloseToolStripButton"
                'if CloseToolBarButton is clicked

                If clsData.gf_CloseForm(Me, mblnDirty) = Windows.Forms.DialogResult.Yes Then

                    ' Save through the same handler so its tab and Enabled checks still apply.
                    ' Close is re-entered only when the save left mblnDirty Clean, so the second
                    ' pass passes Clean to gf_CloseForm instead of the dirty state.
                    ToolBar_Click(SaveToolStripButton, e)

                    If mblnDirty <> clsData.Modified.Clean Then Exit Sub

                    ToolBar_Click(CloseToolStripButton, e)

                End If

        End Select

    End Sub
#End Region

#Region "DataTextChanged"

    ''' <summary>
    ''' Process control of when the user change the combobox value, it will activate the image to let user know that the 
    ''' action is running.
    ''' </summary>
    ''' <param name="sender">the object of the combobox that is changed</param>
    ''' <param name="e">contains the event data</param>
    ''' <remarks></remarks>

    Private Sub DataTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbItemDesc.SelectedIndexChanged, _
        cmbMainCat.SelectedIndexChanged, _
        cmbSubCat.SelectedIndexChanged, _
        cmbFinancialYear.SelectedIndexChanged, _
        cmbPeriod.SelectedIndexChanged, _
        txtQualiISHistoricalAdj.TextChanged, _
        txtQualiISBalBF.TextChanged, _
        txtQualiISAdditions.TextChanged, _
        txtQualiISBalCF.TextChanged, _
        txtNonQualiISBalBF.TextChanged, _
        txtNonQualiISAdditions.TextChanged, _
        txtNonQualiISAdditions.TextChanged, _
        txtNonQualiISBalCF.TextChanged, _
        txtQualiPPHistoricalAdj.TextChanged, _
        txtQualiPPBalBF.TextChanged, _
        txtQualiPPAdditions.TextChanged, _
        txtQualiPPBalCF.TextChanged, _
        txtNonPPHistoricalAdj.TextChanged, _
        txtNonPPBalBF.TextChanged, _
        txtNonPPAdditions.TextChanged, _
        txtNonPPBalCF.TextChanged, _
        cmbItemDesc.TextChanged, _
        cmbPeriod.TextChanged

        ' Every change marks the form dirty, including values filled in by code. Handlers that
        ' load data set mblnDirty back to Clean once they finish.
        mblnDirty = clsData.Modified.Dirty

        'Make sure all not error.
        My.Forms.mdiMain.ErrorProvider.Clear()

        '1) Start Period checking
        If sender.Equals(cmbPeriod) Then

            'Check entry Period
            ' TAR 1397
            If gTransactionYearType <> "YEAR" Then
                ' When the transaction year type is not "YEAR", the period is checked both as a
                ' historical adjustment period and against the "FLCDataLock" lock. For "YEAR",
                ' only the lock is checked.
                gclsHistoricalAdjPeriod.gf_CheckHistoricalAdjPeriod(Me, cmbPeriod.Text)
                gclsHistoricalAdjPeriod.gf_CheckHisAdjDataLock(Me, "FLCDataLock", cmbPeriod.Text)
            Else
                gclsHistoricalAdjPeriod.gf_CheckHisAdjDataLock(Me, "FLCDataLock", cmbPeriod.Text)
            End If

        End If

        'Note: To update the cmbitem description if Main Category is changed 
        If mblnInitialize <> clsData.FormInitialize.InitializeStart Then

            ' The order matters: sub categories are reloaded first, then item descriptions are
            ' fetched for the newly selected cmbSubCat.SelectedValue. These cascades are skipped
            ' while mblnInitialize is InitializeStart.
            If sender.Equals(cmbMainCat) Then

                pclsFinanceLeaseCreditor.gf_RetrieveRecord(Me, Nothing, Nothing, Nothing, "SubCategory", "")

                pclsFinanceLeaseCreditor.gf_RetrieveRecord(Me, Nothing, cmbSubCat.SelectedValue, Nothing, "ItemDescription", "")

            End If

            If sender.Equals(cmbSubCat) Then

                ' Items are refilled first so that the form data lookup uses the new item text.
                pclsFinanceLeaseCreditor.gf_RetrieveRecord(Me, Nothing, cmbSubCat.SelectedValue, Nothing, "ItemDescription", "")

                pclsFinanceLeaseCreditor.gf_RetrieveRecord(Me, cmbItemDesc.Text, cmbSubCat.SelectedValue, cmbPeriod.SelectedValue, "FormData", "")

            End If
            ' A period or item change only reloads the amounts. The category lists stay as they
            ' are.
            If sender.Equals(cmbPeriod) Or sender.Equals(cmbItemDesc) Then

                pclsFinanceLeaseCreditor.gf_RetrieveRecord(Me, cmbItemDesc.Text, cmbSubCat.SelectedValue, cmbPeriod.SelectedValue, "FormData", "")

            End If


        End If
    End Sub

#End Region

#Region "dgFinanceLeaseCreditor_DoubleClick"

    ''' <summary>
    ''' Process control of when the user double click the datagrid, it will activate the image to let user know that the 
    ''' action is running. It will also navigate to sheet 2
    ''' </summary>
    ''' <param name="sender">the object of thedatagrid that is being click</param>
    ''' <param name="e">contains the event data</param>
    ''' <remarks></remarks>

    Private Sub dgFinanceLeaseCreditor_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgFinanceLeaseCreditor.DoubleClick

        Dim i As Integer

        'If there was no row in the summary, then just exit
        If dgFinanceLeaseCreditor.RowCount <= 0 Then Exit Sub


        'Assign it the value of what is selected
        If gSubCategory <> "" Then

            ' The first row whose SubCategoryID equals gSubCategory wins. If no row matches,
            ' sItemDesc, sSubCat and sFPeriod keep whatever they held before.
            For i = 0 To dgFinanceLeaseCreditor.RowCount - 1

                If dgFinanceLeaseCreditor.Rows(i).Cells("SubCategoryID").Value = gSubCategory Then
                    ' Cells 0, 1 and 3 are read by position as item description, sub category and
                    ' period, so the grid column order must stay fixed.
                    sItemDesc = dgFinanceLeaseCreditor.Rows(i).Cells(0).Value
                    sSubCat = dgFinanceLeaseCreditor.Rows(i).Cells(1).Value
                    sFPeriod = dgFinanceLeaseCreditor.Rows(i).Cells(3).Value
                    Exit For
                End If

            Next

        Else
            sItemDesc = dgFinanceLeaseCreditor.CurrentRow.Cells(0).Value
            sSubCat = dgFinanceLeaseCreditor.CurrentRow.Cells(1).Value
            sFPeriod = dgFinanceLeaseCreditor.CurrentRow.Cells(3).Value

        End If

        ' Process control of when the user double click the datagrid, it navigate to details tab.
        tabInfo.SelectTab("tabpDetails")

        'Retrieve a row from database when user press the datagrid
        pclsFinanceLeaseCreditor.gf_RetrieveRecord(Me, sItemDesc, sSubCat, sFPeriod, "FormData", "")

        'TAR 1397 handle Historical Adjust period
        gclsHistoricalAdjPeriod.gf_CheckHistoricalAdjPeriod(Me, sFPeriod)

        If gSubCategory <> "" Then
            ' This is set after the record is retrieved so it overrides the period loaded there.
            ' The change fires DataTextChanged, which reloads and marks the form dirty, so
            ' mblnDirty is reset to Clean at the end.
            cmbPeriod.SelectedValue = gPeriod
        End If

        ' Cleared so the next double-click uses CurrentRow and reopening the form does not jump
        ' again.
        gSubCategory = ""
        gPeriod = ""

        DeleteDirty = 1

        'the form is clean
        mblnDirty = clsData.Modified.Clean

    End Sub

#End Region

#Region "TabControl"

    ''' <summary>
    ''' InitializeStart stops DataTextChanged from cascading retrievals while the combos are
    ''' refilled or cleared here. It is set back to InitializeEnd at the end.
    ''' </summary>
    Private Sub tabQualifyingAndNon_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles tabInfo.Selected
        'Initialize the form
        mblnInitialize = clsData.FormInitialize.InitializeStart

        Select Case tabInfo.SelectedIndex

            Case 0
                'Initialize the class
                pclsFinanceLeaseCreditor.gf_IntializeForm(Me, False)

                'Clear Display so no previous value can be seen
                pclsFinanceLeaseCreditor.gf_ClearForm(Me)

                sItemDesc = ""
                sSubCat = ""
                sFPeriod = ""

                DeleteDirty = 0

                'Reset the form
                mblnDirty = clsData.Modified.Clean

            ' Details tab: an empty period with "NextPeriod" is passed to gf_RetrieveRecord. With
            ' no items, only the sub category is used, and the item list is then loaded for it.
            Case 1

                ' Process control of when the user already completed for the first tab and press on second tab, 
                '            to retrieve the record from the second tab. 
                'check if item exist or not
                If cmbItemDesc.Items.Count > 0 Then

                    'retrieve the record fromtable Trx_FinanceLease_CD_PP for particular month
                    pclsFinanceLeaseCreditor.gf_RetrieveRecord(Me, cmbItemDesc.SelectedValue, cmbSubCat.SelectedValue, "", "FormData", "NextPeriod")

                ElseIf cmbSubCat.Items.Count > 0 Then

                    'retrieve the record fromtable Trx_FinanceLease_CD_PP for particular month
                    pclsFinanceLeaseCreditor.gf_RetrieveRecord(Me, "", cmbSubCat.SelectedValue, "", "FormData", "NextPeriod")

                    'retrieve the record fromtable Trx_FinanceLease_CD_IS for particular month
                    pclsFinanceLeaseCreditor.gf_RetrieveRecord(Me, Nothing, cmbSubCat.SelectedValue, Nothing, "ItemDescription", "")

                End If

                ' Process control of if there is changes made to the data controls, and the user tries to delete from 
                'the datagrid without first doing a SAVE. It should give a warning.
                DeleteDirty = 1

                'the form is clean
                mblnDirty = clsData.Modified.Clean

        End Select

        mblnInitialize = clsData.FormInitialize.InitializeEnd

    End Sub

    ''' <summary>
    ''' This Sub is used to call the calculate function if it is called by the change from other controls that
    ''' need to call the calculate function. In other words if the controls' event is triggering this calculate function
    ''' this function should be declare with this Handles statement.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtQualiPPBalCF_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQualiPPHistoricalAdj.Validated, txtQualiPPBalBF.Validated, txtQualiPPAdditions.Validated

        ' Negative additions are reset to 0 before the balance is worked out.
        If txtQualiPPAdditions.Text <> "" AndAlso CDbl(txtQualiPPAdditions.Text) < 0 Then

            txtQualiPPAdditions.Text = "0"

        End If

        'Calculate Balance B/F plus or subtract all the additons and disposal on a month basis and get balance

        txtQualiPPBalCF.Text = CStr(If(txtQualiPPBalBF.Text <> "", CDbl(txtQualiPPBalBF.Text), 0) + _
                            If(txtQualiPPHistoricalAdj.Text <> "", CDbl(txtQualiPPHistoricalAdj.Text), 0) + _
                            If(txtQualiPPAdditions.Text <> "", CDbl(txtQualiPPAdditions.Text), 0) - _
                                If(txtQualiPPRepayment.Text <> "", CDbl(txtQualiPPRepayment.Text), 0) - _
                            If(txtQualiPPSettlement.Text <> "", CDbl(txtQualiPPSettlement.Text), 0))

    End Sub

    ''' <summary>
    ''' Same formula for the non-qualifying principal portion.
    ''' </summary>
    Private Sub txtNonPPBalCF_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNonPPHistoricalAdj.Validated, txtNonPPBalBF.Validated, txtNonPPAdditions.Validated

        If txtNonPPAdditions.Text <> "" AndAlso CDbl(txtNonPPAdditions.Text) < 0 Then

            txtNonPPAdditions.Text = "0"

        End If

        'Calculate Balance B/F plus or subtract all the additons and disposal on a month basis and get balance

        txtNonPPBalCF.Text = CStr(If(txtNonPPBalBF.Text <> "", CDbl(txtNonPPBalBF.Text), 0) + _
                            If(txtNonPPHistoricalAdj.Text <> "", CDbl(txtNonPPHistoricalAdj.Text), 0) + _
                            If(txtNonPPAdditions.Text <> "", CDbl(txtNonPPAdditions.Text), 0) - _
                            If(txtNonPPRepayment.Text <> "", CDbl(txtNonPPRepayment.Text), 0) - _
                            If(txtNonPPSettlement.Text <> "", CDbl(txtNonPPSettlement.Text), 0))

    End Sub

    ''' <summary>
    ''' Same formula for qualifying interest in suspense.
    ''' </summary>
    Private Sub txtQualiISBalCF_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQualiISHistoricalAdj.Validated, txtQualiISBalBF.Validated, txtQualiISAdditions.Validated

        If txtQualiISAdditions.Text <> "" AndAlso CDbl(txtQualiISAdditions.Text) < 0 Then

            txtQualiISAdditions.Text = "0"

        End If

        'Calculate Balance B/F plus or subtract all the additons and disposal on a month basis and get balance

        txtQualiISBalCF.Text = CStr(If(txtQualiISBalBF.Text <> "", CDbl(txtQualiISBalBF.Text), 0) + _
                                    If(txtQualiISHistoricalAdj.Text <> "", CDbl(txtQualiISHistoricalAdj.Text), 0) + _
                            If(txtQualiISAdditions.Text <> "", CDbl(txtQualiISAdditions.Text), 0) - _
                                    If(txtQualiISRepayment.Text <> "", CDbl(txtQualiISRepayment.Text), 0) - _
                            If(txtQualiISSettlement.Text <> "", CDbl(txtQualiISSettlement.Text), 0))

    End Sub

    ''' <summary>
    ''' Same formula for non-qualifying interest in suspense. Repayment and settlement here come
    ''' from the txtNonIS* boxes, not txtNonQualiIS*.
    ''' </summary>
    Private Sub txtNonISBalCF_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNonQualiISHistoricalAdj.Validated, txtNonQualiISBalBF.Validated, txtNonQualiISAdditions.Validated

        If txtNonQualiISAdditions.Text <> "" AndAlso CDbl(txtNonQualiISAdditions.Text) < 0 Then

            txtNonQualiISAdditions.Text = "0"

        End If

        'Calculate Balance B/F plus or subtract all the additons and disposal on a month basis and get balance

        txtNonQualiISBalCF.Text = CStr(If(txtNonQualiISBalBF.Text <> "", CDbl(txtNonQualiISBalBF.Text), 0) + _
                                        If(txtNonQualiISHistoricalAdj.Text <> "", CDbl(txtNonQualiISHistoricalAdj.Text), 0) + _
                            If(txtNonQualiISAdditions.Text <> "", CDbl(txtNonQualiISAdditions.Text), 0) - _
                                        If(txtNonISRepayment.Text <> "", CDbl(txtNonISRepayment.Text), 0) - _
                            If(txtNonISSettlement.Text <> "", CDbl(txtNonISSettlement.Text), 0))

    End Sub

#End Region

#Region "cmbMainCat"

    ''' <summary>
    ''' Update the comboitem description with the updated main category description from ToolBarButton
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbMainCat_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMainCat.VisibleChanged

        ' Process control of when the user update the main category tables in tool bar button, 
        'system will update the modifications in form.
        If tabInfo.SelectedIndex = 1 Then

            If sender.Equals(cmbMainCat) Then

                ' Sub categories are reloaded only when the list already has entries.
                If cmbSubCat.Items.Count > 0 Then

                    pclsFinanceLeaseCreditor.gf_RetrieveRecord(Me, Nothing, Nothing, Nothing, "SubCategory", "")

                End If

            End If

        End If

        'Note: To change the form each time SHEET TO is click from toolbarbutton SHEET TO
        mblnDirty = clsData.Modified.Clean

    End Sub

#End Region

#Region "Form Shown"

    ''' <summary>
    ''' If no content in maincategory, no form would be show, system would prompt the error message to user.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub M_FinanceLeaseCreditor_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Process control of when the user fired on the icon in main ayat screen, to check if database is empty 
        'or there is data in the maincategory table.
        ' If the database is empty, system will prompt error message to user.
        'check if sub cat exist or not
        If cmbSubCat.Items.Count <= 0 Then

            ' The form still opens. The message only tells the user there are no sub categories to
            ' work with.
            gclsError.gf_ErrorHandler("FinLeaseSubCat", MessageBoxButtons.OK, MessageBoxIcon.Information, True)

        End If

    End Sub

#End Region

    Private Sub tabpDetails_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabpDetails.Leave

        ' The Close button runs its own save prompt, so this Leave prompt is skipped while Close
        ' is pressed to avoid asking twice.
        If Not CloseToolStripButton.Pressed Then

            ' Process control of when the user click on other tool bar if there is any changes made in data fields
            'the system will prompt a message to alert user that there are changes made and to SAVE or not to SAVE.
            If clsData.gf_CloseForm(mblnDirty) = Windows.Forms.DialogResult.Yes Then

                'call the toolbar for save the record

                ToolBar_Click(SaveToolStripButton, e)

            End If

            'Reset the form
            mblnDirty = clsData.Modified.Clean

        End If

    End Sub

    Private Sub btnHeaderEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHeaderEdit.Click

        'Declare Form
        Dim Transactionupdate As Trx_DescriptionUpdate

        'Modify 10 Jun 2009
        'Checks for dirty data
        If sender.Equals(btnHeaderEdit) Then

            'Checks to see if combobox is empty
            If cmbItemDesc.Items.Count = 0 Then Exit Sub

            'Passes data to form 
            If cmbItemDesc.SelectedText = "" Then
                ' ComboBox.SelectedText is the highlighted part of the edit text, not the selected
                ' item. When nothing is highlighted, the whole text is passed instead.
                Transactionupdate = New Trx_DescriptionUpdate(lblItemDesc.Text, cmbItemDesc.Text, Me.Name.ToString, cmbItemDesc.Tag, cmbSubCat.SelectedValue, "")

            Else
                Transactionupdate = New Trx_DescriptionUpdate(lblItemDesc.Text, cmbItemDesc.SelectedText, Me.Name.ToString, cmbItemDesc.Tag, cmbSubCat.SelectedValue, "")

            End If
        End If

        ' The dialog is modal, so the form is reinitialised only after it closes. Setting
        ' cmbItemDesc.Text afterwards raises TextChanged, which marks the form dirty and reloads
        ' the record for the new description.
        Transactionupdate.ShowDialog()
        'End Modify 10 Jun 2009

        'Modify 23 Dec 2010
        pclsFinanceLeaseCreditor.gf_IntializeForm(Me, True)
        'End Modify 23 Dec 2010

        cmbItemDesc.Text = Transactionupdate.NewDesc
        Transactionupdate.Dispose()

    End Sub

End Class
