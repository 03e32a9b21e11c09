' Sets up the balancing allowance and charges form and opens a chosen record from its grid. On
' load, field lengths and the initial form state are applied between the two initialize flags, and
' the form is marked unmodified. If both gSubCategory and gPeriod are preset, loading calls the
' double-click handler directly to open that record. The handler takes its values from the
' matching row, or otherwise from the current row, then retrieves the record and switches to the
' tabpNewBABC tab.
Imports System.Windows.Forms.DataGridViewContentAlignment

Partial Public Class Trx_BalancingAllowanceCharges
    Inherits System.Windows.Forms.Form

    Private Sub Trx_BalancingAllowanceCharges_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        mblnInitialize = clsData.FormInitialize.InitializeStart

        mblnInitialize = clsData.FormInitialize.InitializeStart
        ' The condition 1=2 matches no row, so the query returns only the columns of the three
        ' tables.
        pclsBalancingAllowanceCharges.gf_SetMaxlength(Me, " ", "SELECT * From Trx_BalanceAllowanceCharges_Main, Trx_BalanceAllowanceCharges_Details, M_FinanceLeaseCreditor Where 1=2")
        pclsBalancingAllowanceCharges.gf_IntializeForm(Me, False)
        mblnInitialize = clsData.FormInitialize.InitializeEnd

        mblnDirty = clsData.Modified.Clean

        ' Passing Nothing for sender and e works because the handler reads neither argument.
        If gSubCategory <> "" And gPeriod <> "" Then
            dgBalancingAllowanceCharges_CellDoubleClick(Nothing, Nothing)
        End If

    End Sub

    Private Sub dgBalancingAllowanceCharges_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgBalancingAllowanceCharges.CellDoubleClick

        Dim i As Integer

        ' An empty grid exits here, clearing gSubCategory and gPeriod first.
        If dgBalancingAllowanceCharges.RowCount <= 0 Then
            gSubCategory = ""
            gPeriod = ""
            Exit Sub
        End If

        ' The preset path finds the first row whose SubCategoryID matches; if none does, the
        ' presets are cleared and no record is loaded.
        If gSubCategory <> "" Then

            For i = 0 To dgBalancingAllowanceCharges.RowCount - 1

                If dgBalancingAllowanceCharges.Rows(i).Cells("SubCategoryID").Value = gSubCategory Then

                    sSubCat = dgBalancingAllowanceCharges.Rows(i).Cells(2).Value
                    TransID = dgBalancingAllowanceCharges.Rows(i).Cells(0).Value
                    sFDescription = dgBalancingAllowanceCharges.Rows(i).Cells(6).Value

                    Exit For

                End If

            Next

            ' With no match the loop runs to completion and leaves i equal to RowCount, for
            ' example 3 for a three-row grid.
            If i >= dgBalancingAllowanceCharges.RowCount Then
                gSubCategory = ""
                gPeriod = ""
                Exit Sub
            End If

        Else

            ' Only this path reads the period from column 4; the preset path uses gPeriod instead.
            sSubCat = dgBalancingAllowanceCharges.CurrentRow.Cells(2).Value
            TransID = dgBalancingAllowanceCharges.CurrentRow.Cells(0).Value
            sFPeriod = dgBalancingAllowanceCharges.CurrentRow.Cells(4).Value
            sFDescription = dgBalancingAllowanceCharges.CurrentRow.Cells(6).Value

        End If

        ' gSubCategory can only still be set here when a grid row matched it.
        If gSubCategory <> "" Then

            cmbPeriod.SelectedValue = gPeriod
            pclsBalancingAllowanceCharges.gf_RetrieveRecordPeriod(Me, sSubCat, gPeriod, "", sFDescription)

        Else

            pclsBalancingAllowanceCharges.gf_RetrieveRecord(Me, sSubCat, TransID, sFPeriod, sFDescription)

        End If

        tabBalanceAllowanceCharges.SelectTab("tabpNewBABC")
        ' Clearing the presets sends later double-clicks down the current-row path.
        gSubCategory = ""
        gPeriod = ""
        DeleteDirty = 1
        mblnDirty = clsData.Modified.Clean


    End Sub
End Class
