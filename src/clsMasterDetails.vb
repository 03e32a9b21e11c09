''' <summary>
''' Builds a flat, expandable master-detail list for the non-deductible expenses grid. One
''' DataTable, read and filled through the global gclsMasterDetails, has an image column followed by
''' string columns. Main rows carry a plus or minus icon and detail rows a blank one.
''' DataGridMasterDetail must run first, because it creates the columns and loads every main row
''' collapsed; gf_SubDetail then rebuilds the list with one row expanded and its detail rows shaded
''' below it. Both load rows through stored procedures filtered by the global company and fiscal
''' year, and VisibleColumn hides and labels grid columns by position.
''' </summary>
Public Class ClsMasterDetails
    ''' <summary>
    ''' Each load clears the rows but keeps the columns, which is why gf_SetDataColumns adds columns
    ''' only once.
    ''' </summary>
    Public dtMasterDetail As New DataTable("MasterDetail")
    ''' <summary>
    ''' Icons for collapsed, expanded and detail rows; each row's Img cell holds one of these
    ''' bitmaps.
    ''' </summary>
    Public Plus As New Bitmap(My.Resources.plus)
    Public minus As New Bitmap(My.Resources.minus)
    Public blank As New Bitmap(My.Resources.blank)
    ''' <summary>
    ''' Adds column 0, "Img", of type Image, then one String column per name in order. It does
    ''' nothing if the table already has columns, so repeated calls cannot add duplicates.
    ''' </summary>
    Public Sub gf_SetDataColumns(ByVal ParamArray Columns() As String)


        If dtMasterDetail.Columns.Count <= 0 Then
            Dim dtCol As New DataColumn("Img", GetType(Image))
            dtMasterDetail.Columns.Add(dtCol)
            Dim all As New ArrayList

            For i As Integer = 0 To Columns.Length - 1
                all.Add(Columns(i).ToString)
            Next
            For i = 0 To all.Count - 1
                all(i) = New DataColumn("" & all(i) & "", GetType(String))
                Me.dtMasterDetail.Columns.Add(all(i))

            Next
        End If
    End Sub

    'Master Detail From Bottom To up
    Public Function gf_SubDetail(ByRef inForm As M_QualifyingAndNon, ByRef CurrentCountIndex As Integer, ByRef SubCatID As String) As Boolean

        Try
            ' Works on the global instance's table, the one bound to the grid, rather than on
            ' Me's.
            gclsMasterDetails.dtMasterDetail.Clear()
            Dim oParaCompanyID As New SqlClient.SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            Dim oParaYear As New SqlClient.SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
            Dim strstoreProc As String = "Finproc_M_QualifyingAndNon_SelectMain"

            oParaCompanyID.Value = gCompanyID
            oParaYear.Value = gCurrentYear


            Dim ds As DataSet = clsConnection.gf_ExecuteStoredProcedureDataSet(CommandType.StoredProcedure, strstoreProc, oParaCompanyID, oParaYear)

            ' With zero rows the grid's data source is left untouched, but VisibleColumn still
            ' runs.
            If ds.Tables(0).Rows.Count > 0 Then
                For Index As Integer = 0 To ds.Tables(0).Rows.Count - 1
                    Dim dt As DataTable = ds.Tables(0)
                    Dim rowlevel1 As DataRow = gclsMasterDetails.dtMasterDetail.NewRow

                    ' Only the row at CurrentCountIndex is drawn expanded. For example, with main
                    ' rows A, B and C and an index of 1, the table becomes A(plus), B(minus), B's
                    ' details(blank), C(plus).
                    If Index = CurrentCountIndex Then
                        rowlevel1("Img") = minus
                    Else
                        rowlevel1("Img") = Plus
                    End If
                    For i As Integer = 0 To ds.Tables(0).Columns.Count - 1
                        ' Shifts each result column one place right because column 0 is Img, so
                        ' the query may return no more columns than the table has after Img.
                        rowlevel1(i + 1) = dt.Rows(Index)(i)
                    Next
                    gclsMasterDetails.dtMasterDetail.Rows.Add(rowlevel1)
                    If Index = CurrentCountIndex Then
                        ' Detail rows are appended right after the expanded row is added, which
                        ' places them directly beneath it.
                        Me.MasterSubDetail(SubCatID)
                    End If
                    dt = Nothing
                Next
                inForm.dgNonDeductibleExpenses.DataSource = gclsMasterDetails.dtMasterDetail
            End If
            Me.VisibleColumn(inForm)

            'show back color in row
            For Index As Integer = 0 To inForm.dgNonDeductibleExpenses.Rows.Count - 1
                ' Detail rows are recognised by their blank image, and every column except the
                ' icon gets an orange back colour.
                If inForm.dgNonDeductibleExpenses.Rows(Index).Cells(0).Value.Equals(blank) Then
                    For j As Integer = 1 To inForm.dgNonDeductibleExpenses.Columns.Count - 1
                        inForm.dgNonDeductibleExpenses.Rows(Index).Cells(j).Style.BackColor = Color.DarkOrange
                    Next

                End If
            Next
            ' Reached only when no exception occurs; otherwise the function returns its default of
            ' False.
            gf_SubDetail = True
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)

        End Try

    End Function

    'Master Detail From Top
    Public Sub DataGridMasterDetail(ByRef inForm As M_QualifyingAndNon)

        Try
            gclsMasterDetails.dtMasterDetail.Clear()

            ' Eight names give the table nine columns, and the indices 1 to 8 in VisibleColumn
            ' follow this order after Img at 0.
            gclsMasterDetails.gf_SetDataColumns("CompanyID", "SubCategoryID", "FiscalYear", "FinanceType", "FinanceType2", "MainCategory", "SubCategory", "FiscalMonth")

            Dim oParaCompanyID As New SqlClient.SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            Dim oParaYear As New SqlClient.SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
            Dim strstoreProc As String = "Finproc_M_QualifyingAndNon_SelectMain"

            oParaCompanyID.Value = gCompanyID
            oParaYear.Value = gCurrentYear

            Dim ds As DataSet = clsConnection.gf_ExecuteStoredProcedureDataSet(CommandType.StoredProcedure, strstoreProc, oParaCompanyID, oParaYear)
            If ds.Tables(0).Rows.Count > 0 Then

                For Index As Integer = 0 To ds.Tables(0).Rows.Count - 1
                    Dim dt As DataTable = ds.Tables(0)
                    Dim rowlevel1 As DataRow = gclsMasterDetails.dtMasterDetail.NewRow

                    rowlevel1("Img") = Plus
                    For i As Integer = 0 To ds.Tables(0).Columns.Count - 1
                        rowlevel1(i + 1) = dt.Rows(Index)(i)
                    Next

                    gclsMasterDetails.dtMasterDetail.Rows.Add(rowlevel1)
                    dt = Nothing
                Next

                inForm.dgNonDeductibleExpenses.DataSource = gclsMasterDetails.dtMasterDetail

            End If
            Me.VisibleColumn(inForm)

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)

        End Try

    End Sub
    ''' <summary>
    ''' Appends the records for one subcategory under the current company and year, each as a
    ''' blank-image detail row.
    ''' </summary>
    Private Sub MasterSubDetail(ByRef SubCatID As String)

        Dim oParaCompanyID As New SqlClient.SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
        Dim oParaYear As New SqlClient.SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
        Dim oParaSubCategoryID As New SqlClient.SqlParameter("@SubCategoryID", SqlDbType.NVarChar, 20)
        Dim strstoreProc As String = "Finproc_M_QualifyingAndNon_Select"

        oParaCompanyID.Value = gCompanyID
        oParaYear.Value = gCurrentYear
        oParaSubCategoryID.Value = SubCatID
        Dim ds As DataSet = clsConnection.gf_ExecuteStoredProcedureDataSet(CommandType.StoredProcedure, strstoreProc, oParaCompanyID, oParaYear, oParaSubCategoryID)
        If ds.Tables(0).Rows.Count > 0 Then
            For Index As Integer = 0 To ds.Tables(0).Rows.Count - 1
                Dim dt As DataTable = ds.Tables(0)
                Dim rowlevel1 As DataRow = gclsMasterDetails.dtMasterDetail.NewRow

                rowlevel1("Img") = blank
                ' Copies exactly the first eight result columns into columns 1 to 8; a result with
                ' fewer columns throws, and the caller's handler catches it.
                For i As Integer = 0 To 7
                    rowlevel1(i + 1) = dt.Rows(Index)(i)
                Next

                gclsMasterDetails.dtMasterDetail.Rows.Add(rowlevel1)
                dt = Nothing
            Next

        End If
    End Sub

    ''' <summary>
    ''' Runs only when the grid has rows. Because columns are chosen by index, changing the order in
    ''' gf_SetDataColumns changes which columns are hidden and how they are labelled.
    ''' </summary>
    Private Sub VisibleColumn(ByRef inForm As M_QualifyingAndNon)

        'Visible Column
        If inForm.dgNonDeductibleExpenses.Rows.Count > 0 Then
            inForm.dgNonDeductibleExpenses.Columns(0).HeaderText = ""
            inForm.dgNonDeductibleExpenses.Columns(1).Visible = False
            inForm.dgNonDeductibleExpenses.Columns(2).Visible = False
            inForm.dgNonDeductibleExpenses.Columns(4).Visible = False
            inForm.dgNonDeductibleExpenses.Columns(3).HeaderText = "Year"
            inForm.dgNonDeductibleExpenses.Columns(5).HeaderText = "Type Of Financing"
            inForm.dgNonDeductibleExpenses.Columns(6).HeaderText = "Main Category"
            inForm.dgNonDeductibleExpenses.Columns(7).HeaderText = "Sub Category"
            inForm.dgNonDeductibleExpenses.Columns(8).HeaderText = "Period"
            ' Keeps the icon column narrow and gives the period column a fixed width of 50 pixels.
            inForm.dgNonDeductibleExpenses.Columns(0).Width = 15
            inForm.dgNonDeductibleExpenses.Columns(8).Width = 50
        End If
    End Sub

End Class
