Imports System.Data.SqlClient

''' <summary>
''' Renames a stored description across the tables that hold it as text. The old and new values come
''' from the Trx_DescriptionUpdate form, and the accepted value is left in NewDesc for the caller.
''' </summary>
Public Class clsDescriptionUpdate
    Inherits clsData
    ''' <summary>
    ''' Set only after the Select Case completes without error, holding the new text as typed, with
    ''' no quote doubling. A failed save leaves the previous value.
    ''' </summary>
    Public NewDesc As String
    ''' <summary>
    ''' Shows the current text read-only under sLabel and labels the input "New " plus sLabel.
    ''' Hiding New and Delete leaves the form for editing one existing value.
    ''' </summary>
    Public Overloads Function gf_IntializeForm(ByRef inform As FinDefTax.Trx_DescriptionUpdate, ByRef sLabel As String, ByRef sDesc As String) As Boolean
        Try
            inform.lblOrgDesc.Text = sLabel  '"Description"
            inform.txtOrgDesc.Text = sDesc
            inform.lblNewDesc.Text = "New " & sLabel
            inform.txtOrgDesc.Enabled = False
            inform.NewToolStripButton.Visible = False
            inform.DeleteToolStripButton.Visible = False
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try

    End Function

    ''' <summary>
    ''' sUpdateForm picks which tables change, and sUpdateField is placed directly into the SQL as
    ''' the column name. Rows match on gCompanyID and the old text, and in some cases also on
    ''' sSubCategory and sDesc. An unlisted sUpdateForm runs no update but still returns True and
    ''' sets NewDesc.
    ''' </summary>
    Public Overloads Function gf_SaveRecord(ByRef inform As FinDefTax.Trx_DescriptionUpdate, ByRef sUpdateForm As String, ByRef sUpdateField As String, Optional ByVal sSubCategory As String = "", Optional ByVal sDesc As String = "") As Boolean
        Dim sSql As String
        Try
            ' Quotes are doubled for use inside SQL literals; for example, it's becomes it''s.
            Dim sNewDescSql As String = Replace(inform.txtNewDesc.Text, "'", "''")
            Dim sOrgDescSql As String = Replace(inform.txtOrgDesc.Text, "'", "''")
            Dim sDescSql As String = Replace(sDesc, "'", "''")
            Dim sSubCategorySql As String = Replace(sSubCategory, "'", "''")
            Select Case sUpdateForm
                Case "Trx_CapitalAllowanceDetail"
                    ' Renaming Header changes Main rows that have a Detail row whose Description
                    ' is sDesc. Any other field changes Detail rows whose Main Header is sDesc.
                    ' Both tables must carry the same sSubCategory.
                    If sUpdateField = "Header" Then
                        sSql = "Update Trx_CapitalAllowance_Main SET Trx_CapitalAllowance_Main." & sUpdateField & "='" & sNewDescSql & "' " & _
                        "FROM Trx_CapitalAllowance_Main " & _
                        "INNER JOIN Trx_CapitalAllowance_Detail ON Trx_CapitalAllowance_Main.TrxID =Trx_CapitalAllowance_Detail.TrxID " & _
                        "WHERE Trx_CapitalAllowance_Main.CompanyID='" & gCompanyID & "' AND Trx_CapitalAllowance_Main." & sUpdateField & "='" & sOrgDescSql & _
                        "' AND Trx_CapitalAllowance_Detail.Description ='" & sDescSql & "' AND Trx_CapitalAllowance_Main.SubCategoryID='" & sSubCategorySql & "' AND Trx_CapitalAllowance_Detail.SubCategoryID='" & sSubCategorySql & "'"

                        Call gf_ExecuteDataset(sSql)
                    Else
                        sSql = "Update Trx_CapitalAllowance_Detail SET Trx_CapitalAllowance_Detail." & sUpdateField & "='" & sNewDescSql & "' " & _
                        "FROM Trx_CapitalAllowance_Main " & _
                        "INNER JOIN Trx_CapitalAllowance_Detail ON Trx_CapitalAllowance_Main.TrxID =Trx_CapitalAllowance_Detail.TrxID " & _
                        "WHERE Trx_CapitalAllowance_Main.CompanyID='" & gCompanyID & "' AND Trx_CapitalAllowance_Detail." & sUpdateField & "='" & sOrgDescSql & _
                        "' AND Trx_CapitalAllowance_Main.Header ='" & sDescSql & "' AND Trx_CapitalAllowance_Main.SubCategoryID='" & sSubCategorySql & "' AND Trx_CapitalAllowance_Detail.SubCategoryID='" & sSubCategorySql & "'"
                        Call gf_ExecuteDataset(sSql)
                    End If

                ' The creditor rename is repeated in Trx_BalanceAllowanceCharges_Main and
                ' Trx_FinanceLeaseRepayment_Main. Those two updates use their fixed Description
                ' and ItemDescription columns whatever sUpdateField is, and each matches the old
                ' text and subcategory.
                Case "M_FinanceLeaseCreditor"
                    sSql = "Update M_FinanceLeaseCreditor SET " & sUpdateField & "='" & sNewDescSql & _
                         "' WHERE CompanyID='" & gCompanyID & "' AND " & sUpdateField & "='" & sOrgDescSql & "' AND SubCategoryID='" & sSubCategorySql & "'"
                    Call gf_ExecuteDataset(sSql)

                    sSql = "Update Trx_BalanceAllowanceCharges_Main SET Description ='" & sNewDescSql & _
                           "' WHERE CompanyID='" & gCompanyID & "' AND Description ='" & sOrgDescSql & "' AND SubCategoryID='" & sSubCategorySql & "'"
                    Call gf_ExecuteDataset(sSql)

                    sSql = "Update Trx_FinanceLeaseRepayment_Main SET ItemDescription ='" & sNewDescSql & _
                           "' WHERE CompanyID='" & gCompanyID & "' AND ItemDescription ='" & sOrgDescSql & "' AND SubCategoryID='" & sSubCategorySql & "'"
                    Call gf_ExecuteDataset(sSql)

                ' The main-table update uses the escaped literal. The details update passes the
                ' raw text as parameters, which need no quote doubling. Neither update filters by
                ' subcategory.
                Case "Trx_EquityComponent"
                    sSql = "Update Trx_EquityComponents_Main SET " & sUpdateField & "='" & sNewDescSql & _
                         "' WHERE CompanyID='" & gCompanyID & "' AND " & sUpdateField & "='" & sOrgDescSql & "'"
                    Call gf_ExecuteDataset(sSql)

                    ' The item's HA and CF rows are keyed by its description too.
                    Call gf_ExecuteStoredProcedure(CommandType.Text, "Update Trx_EquityComponents_Details SET " & sUpdateField & "=@NewDesc WHERE CompanyID=@CompanyID AND " & sUpdateField & "=@OrgDesc", _
                         New SqlParameter("@NewDesc", inform.txtNewDesc.Text), New SqlParameter("@CompanyID", gCompanyID), New SqlParameter("@OrgDesc", inform.txtOrgDesc.Text))

                ' Changes only M_QualifyingAndNon_Details, matched on company and old text, with
                ' no subcategory filter.
                Case "M_Transfer"
                    sSql = "Update M_QualifyingAndNon_Details SET " & sUpdateField & "='" & sNewDescSql & _
                         "' WHERE CompanyID='" & gCompanyID & "' AND " & sUpdateField & "='" & sOrgDescSql & "'"
                    Call gf_ExecuteDataset(sSql)

                Case "Trx_BalancingAllowanceCharges"
                    sSql = "Update Trx_BalanceAllowanceCharges_Main SET Description ='" & sNewDescSql & _
                           "' WHERE CompanyID='" & gCompanyID & "' AND Description ='" & sOrgDescSql & "' AND SubCategoryID='" & sSubCategorySql & "'"
                    Call gf_ExecuteDataset(sSql)
            End Select

            NewDesc = inform.txtNewDesc.Text
            gf_SaveRecord = True
        Catch ex As Exception
            ' Any failure shows the InvalidName message and exits with the result still False and
            ' NewDesc unchanged.
            gclsError.gf_ErrorHandler("InvalidName", MessageBoxButtons.OK, MessageBoxIcon.Information, True)
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' The parameterless overrides are empty; callers use the overloads that take the form.
    ''' </summary>
    Public Overrides Function gf_DeleteRecord() As Boolean
    End Function
    Public Overrides Function gf_IntializeForm() As Boolean
    End Function
    Public Overrides Function gf_RetrieveRecord() As System.Data.DataSet
    End Function
    Public Overrides Function gf_SaveRecord() As Boolean
    End Function
    Public Overrides Function gf_Validate() As Boolean
    End Function
End Class
