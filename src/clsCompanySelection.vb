' Lets a user pick the working company: it lists the companies their login can access in a grid
' with Update and Select button columns. Loading a chosen company copies its profile into the
' shared globals (ID, year, name, transaction type, depreciation and display settings) and sets
' the main window title. A second query then sets gGroupId from the user's access row for that
' company. Later screens read these globals, so this load sets the context for everything that
' follows.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Public Class clsCompanySelection
    Inherits clsData
    Public Overrides Function gf_DeleteRecord() As Boolean

    End Function

    Public Overrides Function gf_IntializeForm() As Boolean

    End Function

    Public Overrides Function gf_RetrieveRecord() As DataSet

    End Function

    Public Overrides Function gf_SaveRecord() As Boolean

    End Function

    Public Overrides Function gf_Validate() As Boolean

    End Function


    ''' <summary>
    ''' Clears all grid columns first, so calling this again rebuilds the grid instead of adding
    ''' another pair of button columns.
    ''' </summary>
    Public Overloads Function gf_IntializeForm(ByRef inForm As M_CompanySelection, ByRef sLoginId As String) As Boolean

        Dim Ds As DataSet
        Dim DRU As DataGridViewButtonColumn
        Dim DRS As DataGridViewButtonColumn

        Try
            inForm.dgCoSelection.Columns.Clear()

            ' Filters by the global gLoginId, not by the sLoginId argument. DISTINCT collapses
            ' multiple access rows for the same company into one grid line.
            Ds = clsConnection.gf_ExecuteDataset("SELECT DISTINCT M_CompanyProfile.CompanyID, M_CompanyProfile.CompanyName , M_CompanyProfile.CurrentYear,M_CompanyProfile.AuditFile from M_CompanyProfile INNER JOIN M_UserGroup_Access ON M_CompanyProfile.CompanyID=M_UserGroup_Access.CompanyId WHERE M_UserGroup_Access.LoginId='" & Replace(gLoginId, "'", "''") & "' ORDER BY M_CompanyProfile.CompanyName")

            inForm.dgCoSelection.DataSource = Ds.Tables(0)
            inForm.dgCoSelection.Refresh()

            With inForm.dgCoSelection
                DRU = New DataGridViewButtonColumn
                DRS = New DataGridViewButtonColumn

                DRU.HeaderText = "Update"
                DRU.Text = "Update"
                ' Because UseColumnTextForButtonValue is True, every button shows the fixed
                ' caption, whatever company name DataPropertyName binds.
                DRU.UseColumnTextForButtonValue = True
                DRU.DataPropertyName = "CompanyName"

                DRS.HeaderText = "Select"
                DRS.Text = "Select"
                DRS.UseColumnTextForButtonValue = True
                DRS.DataPropertyName = "CompanyName"

                ' The button columns are added after binding, so they appear after the four data
                ' columns.
                .Columns.Add(DRU)
                .Columns.Add(DRS)

            End With

            ' The data columns are looked up by the names in the SELECT list, so renaming those
            ' columns in the query breaks these lines.
            inForm.dgCoSelection.Columns("CompanyID").HeaderText = "No"
            inForm.dgCoSelection.Columns("CompanyName").HeaderText = "Company Name"
            inForm.dgCoSelection.Columns("CurrentYear").HeaderText = "Financial Year"
            inForm.dgCoSelection.Columns("AuditFile").HeaderText = "File No."

            inForm.dgCoSelection.Columns("CompanyID").Width = 70
            inForm.dgCoSelection.Columns("CompanyName").Width = 252
            inForm.dgCoSelection.Columns("CurrentYear").Width = 100
            inForm.dgCoSelection.Columns("AuditFile").Width = 75

            inForm.dgCoSelection.Focus()

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)

        End Try

    End Function

    ''' <summary>
    ''' Returns True only when the company row is found. It returns False on an exception, and
    ''' otherwise keeps Boolean's default of False.
    ''' </summary>
    Public Overloads Function gf_RetrieveRecord(ByRef inForm As M_CompanySelection, ByRef sCompanyId As String) As Boolean

        Dim sSql As String
        Dim Ds As DataSet
        Dim DR As DataRow

        Try

            sSql = "SELECT * FROM M_CompanyProfile WHERE CompanyID= '" & Replace(sCompanyId, "'", "''") & "' "

            Ds = clsConnection.gf_ExecuteDataset(sSql)

            With Ds.Tables(0)
                If .Rows.Count > 0 Then

                    DR = .Rows(0)
                    ' gCompanyID changes only when the row exists. If it does not, the group
                    ' lookup below runs against the previously selected company.
                    gCompanyID = sCompanyId
                    gCurrentYear = DR!CurrentYear
                    gTransactionYearType = DR!ParameterID
                    gCompanyName = DR!CompanyName
                    ' The depreciation columns are read without null checks, so a DBNull here
                    ' throws and the handler returns False.
                    gDepAsset = DR!DepAsset
                    gDepDisposal = DR!DepDisposal
                    gDepValue1 = DR!DepValue1
                    gDepValue2 = DR!DepValue2

                    gAllQualifying = clsExtended.IsDBBitNull(DR!ShowQly)
                    gAllCapitalAllow = clsExtended.IsDBBitNull(DR!ShowCADetails)


                    ' For example, company name ABC gives the title "Main Menu      [ABC]".
                    mdiMain.Text = "Main Menu "
                    mdiMain.Text = mdiMain.Text & "     [" & gCompanyName & "]"

                    gf_RetrieveRecord = True
                    DR = Nothing
                End If
            End With

            Ds.Dispose()

            ' gGroupId is updated only if an access row exists for this company and login;
            ' otherwise it keeps its earlier value.
            Ds = clsConnection.gf_ExecuteDataset("SELECT GroupId From M_UserGroup_Access Where CompanyId='" & Replace(gCompanyID, "'", "''") & "' and LoginId='" & Replace(gLoginId, "'", "''") & "'")
            With Ds.Tables(0)

                If .Rows.Count > 0 Then
                    DR = .Rows(0)
                    gGroupId = DR!GroupId
                    DR = Nothing
                End If
            End With

        Catch ex As Exception
            gf_RetrieveRecord = False
            gclsError.gf_ErrorHandler(ex, True)

        End Try

    End Function
End Class
