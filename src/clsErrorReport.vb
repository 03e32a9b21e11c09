' Fills the error report form, which checks the qualifying expenditure and capital allowance
' schedules against each other for one fiscal period. gf_IntializeForm(inForm) loads the current
' company's fiscal months for the current year into cmbPeriod, hides that picker when transactions
' are yearly, runs the login check and sets the caption. GenerateReport then runs
' Finproc_Process_ErrorReport for the selected month and binds the first three result tables to
' three grids. It adds up each grid's TotDiff column and takes the capital allowance sums from the
' fourth table. Each net variance is that grid's total minus its sum. GenerateReport reads
' cmbPeriod.SelectedValue, so the initializer must bind the combo box first.
#Region "Imports"

Imports System
Imports System.Data
Imports System.Data.Sql
Imports System.Data.SqlClient

#End Region


Public Class clsErrorReport
    Inherits clsData

    ''' <summary>
    ''' These overrides exist because clsData declares them; their bodies are empty, so the Boolean
    ''' ones return False and gf_RetrieveRecord returns Nothing.
    ''' </summary>
    Overrides Function gf_DeleteRecord() As Boolean
    End Function

    Overrides Function gf_IntializeForm() As Boolean

    End Function

    Overrides Function gf_RetrieveRecord() As DataSet

    End Function

    Overrides Function gf_SaveRecord() As Boolean

    End Function

    Overrides Function gf_Validate() As Boolean

    End Function

    ''' <summary>
    ''' Any exception, such as a failed query, goes to gclsError.gf_ErrorHandler instead of reaching
    ''' the caller, and the form keeps whatever was already set.
    ''' </summary>
    Overloads Function gf_IntializeForm(ByRef inForm As T_ErrorReport) As Boolean
        Try

            Dim lds_Datas As DataSet

            ' Casting to Int makes the sort numeric, so months 1, 2 and 10 come out as 1, 2, 10
            ' rather than in text order 1, 10, 2.
            Dim lstr_SQL As String = "Select CAST(FiscalMonth AS Int) From M_Period" _
                                       & " Where CompanyID = @CompanyID" _
                                       & " AND FiscalYear = @FiscalYear" _
                                       & " ORDER BY  CAST(FiscalMonth AS Int)"

            lds_Datas = clsConnection.gf_ExecuteStoredProcedureDataSet(CommandType.Text, lstr_SQL, New SqlParameter() {New SqlParameter("@CompanyID", gCompanyID), New SqlParameter("@FiscalYear", gCurrentYear)})

            ' DropDownList stops free typing, so a user can only choose one of the loaded months.
            inForm.cmbPeriod.DropDownStyle = ComboBoxStyle.DropDownList
            inForm.cmbPeriod.DataSource = lds_Datas.Tables(0)
            ' The cast column has no alias, so its name is read from the table and used for both
            ' the display and the value.
            inForm.cmbPeriod.DisplayMember = lds_Datas.Tables(0).Columns(0).ToString()
            inForm.cmbPeriod.ValueMember = lds_Datas.Tables(0).Columns(0).ToString()

            ' For yearly transactions the picker and its label are hidden, and the month from
            ' clsExtended.retrieveMaxPeriod is set as the text, which selects the matching loaded
            ' month.
            If gTransactionYearType = "YEAR" Then
                inForm.cmbPeriod.Visible = False
                inForm.Label1.Visible = False
                inForm.cmbPeriod.Text = clsExtended.retrieveMaxPeriod("")
            Else
                inForm.cmbPeriod.Visible = True
                inForm.Label1.Visible = True
            End If

            Call gclsLogin.gf_Login(inForm, "T_ErrorReport", gGroupId)

            lstr_SQL = "SELECT Description FROM M_Menu WHERE Code = @Code"

            ' The menu row is looked up by the form's Name; when no row matches, the caption stays
            ' as designed.
            lds_Datas = clsConnection.gf_ExecuteStoredProcedureDataSet(CommandType.Text, lstr_SQL, New SqlParameter() {New SqlParameter("@Code", inForm.Name)})

            With lds_Datas.Tables(0)

                If .Rows.Count > 0 Then
                    inForm.Text = .Rows(0).Item("Description")
                End If

            End With
        Catch ex As Exception
            Call gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    ''' <summary>
    ''' Results go straight into the form's grids and text boxes, and errors go to the shared
    ''' handler.
    ''' </summary>
    Function GenerateReport(ByRef inForm As T_ErrorReport) As Boolean
        Dim lds_Ds As DataSet
        Dim pCompanyId, pYear, pPeriod As SqlParameter
        Dim pReturnResult As SqlParameter
        Try
            pCompanyId = New SqlParameter("@sCompanyID", SqlDbType.NVarChar, 20)
            pYear = New SqlParameter("@sYear", SqlDbType.NVarChar, 20)
            pPeriod = New SqlParameter("@sPeriod", SqlDbType.NVarChar, 20)
            pReturnResult = New SqlParameter("@bReturnResult", SqlDbType.Bit)

            ' All nine boxes start at 0 so the loops below add from zero, and a failed run leaves
            ' zeros instead of old figures.
            inForm.txtResAddTotal.Text = 0
            inForm.txtResAddCASum.Text = 0
            inForm.txtResAddNetVariance.Text = 0

            inForm.txtCostTotal.Text = 0
            inForm.txtCostCASum.Text = 0
            inForm.txtCostNetVariance.Text = 0

            inForm.txtResDisposalTotal.Text = 0
            inForm.txtResDisposalCASum.Text = 0
            inForm.txtResDisposalCAVariance.Text = 0

            Dim lsp_Name As String = "Finproc_Process_ErrorReport"

            pCompanyId.Value = gCompanyID
            pYear.Value = gCurrentYear
            ' The month comes from the combo box's integer value but is sent as NVarChar(20).
            pPeriod.Value = inForm.cmbPeriod.SelectedValue
            pReturnResult.Value = 1

            ' The procedure must return at least four tables in this order: additions, cost
            ' disposal, residual disposal, then sums. A missing table or column throws and is
            ' handled below.
            lds_Ds = clsConnection.gf_ExecuteStoredProcedureDataSet(CommandType.StoredProcedure, lsp_Name, New SqlParameter() {pYear, pPeriod, pCompanyId, pReturnResult})

            With inForm.dgvResAddtions

                .DataSource = lds_Ds.Tables(0)
                .Refresh()

                ' Key and period columns stay in the bound table but are hidden; only descriptions
                ' and amounts are shown.
                .Columns("CompanyID").Visible = False
                .Columns("FiscalYear").Visible = False
                .Columns("FiscalMonth").Visible = False

                .Columns("MainCategoryId").Visible = False
                .Columns("SubCategoryID").Visible = False

                .Columns("MainCategoryDesc").HeaderText = "Main Categories"
                .Columns("SubCategoryDesc").HeaderText = "Sub Categories"
                .Columns("QlyAddition").HeaderText = "Qualifying Expd Sch (Additions)"
                .Columns("Transfer").HeaderText = "Qualifying Expd Sch (Transfer In)"
                .Columns("ResAdditions").HeaderText = "Capital Allowance Sch (Additions)"
                .Columns("FinLeaseCrs").HeaderText = "Finance Lease Crs Sch (Additions)"
                .Columns("TotDiff").HeaderText = "Variance"

            End With

            With inForm.dgvCostDisposal

                .DataSource = lds_Ds.Tables(1)
                .Refresh()

                .Columns("CompanyID").Visible = False
                .Columns("FiscalYear").Visible = False
                .Columns("FiscalMonth").Visible = False

                .Columns("MainCategoryId").Visible = False
                .Columns("SubCategoryID").Visible = False

                .Columns("MainCategoryDesc").HeaderText = "Main Category"
                .Columns("SubCategoryDesc").HeaderText = "Sub Category"
                .Columns("QlyDisposal").HeaderText = "Qualifying Expd Sch (Disposal/Written Off)"
                .Columns("ResDisposal").HeaderText = "Capital Allowance Sch (Disposal/Written Off)"
                .Columns("TotDiff").HeaderText = "Variance"

            End With

            With inForm.dgvResDisposal

                .DataSource = lds_Ds.Tables(2)
                .Refresh()

                .Columns("CompanyID").Visible = False
                .Columns("FiscalYear").Visible = False
                .Columns("FiscalMonth").Visible = False

                .Columns("MainCategoryId").Visible = False
                .Columns("SubCategoryID").Visible = False

                .Columns("MainCategoryDesc").HeaderText = "Main Categories"
                .Columns("SubCategoryDesc").HeaderText = "Sub Categories"
                .Columns("QlyDisposal").HeaderText = "Qualifying Expd Sch (Disposal/Written Off)"
                .Columns("LesaseBal").HeaderText = "Qualifying Expd Disposal Sch (Finance Lease Crs Bal)"
                .Columns("ResDisposal").HeaderText = "Capital Allowance Sch (Disposal/Written Off)"
                .Columns("FinSettlement").HeaderText = "Finance Lease Crs Sch (Settlement Of Balance)"
                .Columns("TotDiff").HeaderText = "Variance"

            End With

            ' String + Double makes VB convert the text to a number, so this adds rather than
            ' joins: "0" + 12.5 gives 12.5, then "12.5" + -3 gives 9.5. A DBNull TotDiff makes
            ' CDbl throw.
            For lintCtr As Integer = 0 To inForm.dgvResAddtions.Rows.Count - 1

                inForm.txtResAddTotal.Text = inForm.txtResAddTotal.Text + CDbl(inForm.dgvResAddtions.Rows(lintCtr).Cells("TotDiff").Value)

            Next

            For lintCtr As Integer = 0 To inForm.dgvCostDisposal.Rows.Count - 1

                inForm.txtCostTotal.Text = inForm.txtCostTotal.Text + CDbl(inForm.dgvCostDisposal.Rows(lintCtr).Cells("TotDiff").Value)

            Next

            For lintCtr As Integer = 0 To inForm.dgvResDisposal.Rows.Count - 1

                inForm.txtResDisposalTotal.Text = inForm.txtResDisposalTotal.Text + CDbl(inForm.dgvResDisposal.Rows(lintCtr).Cells("TotDiff").Value)

            Next

            ' An EXPENDITURE row supplies the additions and cost disposal sums, and any other
            ' DataType supplies the residual disposal sum. If several rows match, the last one
            ' wins.
            With lds_Ds.Tables(3)

                For lintCtr As Integer = 0 To .Rows.Count - 1

                    If .Rows(lintCtr).Item("DataType") = "EXPENDITURE" Then
                        inForm.txtResAddCASum.Text = .Rows(lintCtr).Item("Additions")
                        inForm.txtCostCASum.Text = .Rows(lintCtr).Item("Disposal")
                    Else
                        inForm.txtResDisposalCASum.Text = .Rows(lintCtr).Item("Disposal")
                    End If

                Next

            End With

            ' For example, a grid total of 150 and a sum of 100 give a net variance of 50. A box
            ' that no row in the fourth table set stays 0, so its variance equals its total.
            inForm.txtResAddNetVariance.Text = CDbl(inForm.txtResAddTotal.Text) - CDbl(inForm.txtResAddCASum.Text)
            inForm.txtCostNetVariance.Text = CDbl(inForm.txtCostTotal.Text) - CDbl(inForm.txtCostCASum.Text)
            inForm.txtResDisposalCAVariance.Text = CDbl(inForm.txtResDisposalTotal.Text) - CDbl(inForm.txtResDisposalCASum.Text)

        Catch ex As Exception
            Call gclsError.gf_ErrorHandler(ex, True)
        End Try

    End Function

End Class
