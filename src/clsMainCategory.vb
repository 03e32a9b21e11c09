' Loads, validates, saves and deletes main categories for the M_MainCategory form, and every step
' is scoped to gCompanyID. gf_IntializeForm fills the form's grid and applies rights through
' gclsLogin, and gf_RetrieveRecord copies one category's description into the text box.
' gf_Validate reports problems on mdiMain.ErrorProvider. gf_SaveRecord chooses an insert or an
' update stored procedure based on whether the category ID is empty. Exceptions go to gclsError
' instead of reaching the caller.
Imports System.Data.SqlClient

Public Class clsMainCategory
    Inherits clsData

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

    Public Overloads Function gf_IntializeForm(ByRef inForm As M_MainCategory) As Boolean

        Dim ds As DataSet
        Dim ls_SQL As String

        Try

            ' Lists every category of the current company sorted by description; the quote
            ' doubling keeps the company ID inside the SQL literal.
            ls_SQL = "Select * From M_MainCategory Where CompanyID = '" & Replace(gCompanyID, "'", "''") & "' ORDER BY Description"
            ds = clsConnection.gf_ExecuteDataset(ls_SQL)
            inForm.dgMainCategory.DataSource = ds.Tables(0)
            inForm.dgMainCategory.Refresh()
            ' The ID columns are hidden only after DataSource is set, because the grid creates
            ' these columns during binding.
            inForm.dgMainCategory.Columns("CategoryID").Visible = False
            inForm.dgMainCategory.Columns("CompanyID").Visible = False

            '''''''''''''''''''
            'Check Rights


            gclsLogin.gf_Login(inForm, "M_MainCategory", gGroupId)

            ''''''''''''''''''
            mdiMain.ErrorProvider.Clear()

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try

    End Function

    ''' <summary>
    ''' Deletes through a stored procedure keyed by company and category; on failure the user sees a
    ''' fixed resource message rather than the exception.
    ''' </summary>
    Public Overloads Function gf_DeleteRecord(ByRef sCategoryID As String)

        Dim ls_sp As String


        Try
            Dim prmCompanyID As New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            Dim prmCategoryID As New SqlParameter("@CategoryID", SqlDbType.NVarChar, 20)

            ls_sp = "Finproc_M_MainCategoryDelete"
            prmCompanyID.Value = gCompanyID
            prmCategoryID.Value = sCategoryID
            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, ls_sp, _
                    prmCompanyID, _
                    prmCategoryID)

        Catch ex As Exception
            gclsError.gf_ErrorHandler("ErrorMessageDeleteMainCat", MessageBoxButtons.OK, MessageBoxIcon.Warning, True)
        End Try

    End Function

    Public Overloads Function gf_SaveRecord(ByRef inForm As M_MainCategory, ByRef sCategoryID As String) As Boolean

        Dim ls_sp As String

        Try
            Dim prmCompanyID As New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            Dim prmCategoryID As New SqlParameter("@CategoryID", SqlDbType.NVarChar, 20)
            Dim prmDescription As New SqlParameter("@Description", SqlDbType.NVarChar, 100)
            Dim prmCategoryIDRet As New SqlParameter("@CategoryIDRet", SqlDbType.NVarChar, 20)

            ' An empty ID marks a new record: the insert procedure runs with @CategoryIDRet as an
            ' output parameter, and @CategoryID is sent as an empty string.
            If sCategoryID = "" Then

                ls_sp = "Finproc_M_MainCategoryInsert"
                prmCategoryIDRet.Direction = ParameterDirection.Output
                prmCategoryID.Value = ""

            Else

                ls_sp = "Finproc_M_MainCategoryUpdate"
                prmCategoryID.Value = sCategoryID

            End If

            prmCompanyID.Value = gCompanyID
            prmDescription.Value = inForm.txtItemDescription.Text

            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, ls_sp, _
                        prmCompanyID, _
                        prmCategoryID, _
                        prmDescription, _
                        IIf(sCategoryID = "", prmCategoryIDRet, Nothing))

            ' Becomes True only if the procedure call did not throw; otherwise the function keeps
            ' its default False.
            gf_SaveRecord = True

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)

        End Try

    End Function

    Public Overloads Function gf_RetrieveRecord(ByRef inForm As M_MainCategory, ByRef sCategoryID As String) As Boolean

        Dim ds As DataSet
        Dim ls_SQL As String
        Dim selectedRow As DataRow

        Try
            ' If no row matches the ID within the company, the text box is left unchanged.
            ls_SQL = "SELECT * FROM M_MainCategory WHERE CategoryID= '" & Replace(sCategoryID, "'", "''") & "' AND CompanyID = '" & Replace(gCompanyID, "'", "''") & "'"

            ds = clsConnection.gf_ExecuteDataset(ls_SQL)

            If ds.Tables(0).Rows.Count > 0 Then
                selectedRow = ds.Tables(0).Rows(0)


                inForm.txtItemDescription.Text = selectedRow("Description")
                selectedRow = Nothing

            End If


        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try

    End Function

    Public Overloads Function gf_Validate(ByRef inForm As M_MainCategory, ByVal sCategoryID As String) As Boolean

        Dim ldsItem As DataSet
        Dim ls_SQL As String

        Dim ldsCID As DataSet
        Dim ls_SQL2 As String

        Try

            ' Starts as True, and each failed check sets it to False; the checks don't stop early,
            ' so a later SetError on the same text box replaces the earlier message.
            gf_Validate = True

            mdiMain.ErrorProvider.Clear()

            If inForm.txtItemDescription.Text = "" Then                         'If Empty
                mdiMain.ErrorProvider.SetError(inForm.txtItemDescription, clsError.resourcesError.GetString("MainCategory"))
                gf_Validate = False
            End If


            ' For a new record, any existing row in the company with the same description counts
            ' as a duplicate.
            If sCategoryID = "" Then

                ls_SQL = "SELECT * FROM M_MainCategory WHERE Description= '" & Replace(inForm.txtItemDescription.Text, "'", "''") & "' AND CompanyID = '" & Replace(gCompanyID, "'", "''") & "'"
                ldsItem = clsConnection.gf_ExecuteDataset(ls_SQL)

                If ldsItem.Tables(0).Rows.Count > 0 Then
                    mdiMain.ErrorProvider.SetError(inForm.txtItemDescription, clsError.resourcesError.GetString("DuplicateName"))
                    gf_Validate = False
                End If

            Else
                ' For an edit, a matching description is a duplicate only when it belongs to
                ' another category. Example: editing "A1" keeps "Fees" valid if "Fees" is A1's own
                ' description, but fails if it belongs to "B2". Only the first returned row is
                ' compared.
                ls_SQL2 = "SELECT CategoryID FROM M_MainCategory WHERE Description= '" & Replace(inForm.txtItemDescription.Text, "'", "''") & "' AND CompanyID = '" & Replace(gCompanyID, "'", "''") & "'"
                ldsCID = clsConnection.gf_ExecuteDataset(ls_SQL2)

                If ldsCID.Tables(0).Rows.Count > 0 Then
                    If sCategoryID <> ldsCID.Tables(0).Rows(0).Item("CategoryID") Then
                        mdiMain.ErrorProvider.SetError(inForm.txtItemDescription, clsError.resourcesError.GetString("DuplicateName"))
                        gf_Validate = False
                    End If


                End If
            End If

            Return gf_Validate

        Catch ex As Exception
            ' After an exception the function returns False.
            gf_Validate = False
            gclsError.gf_ErrorHandler(ex, False)
        End Try

    End Function

End Class
