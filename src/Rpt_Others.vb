' Builds a report parameter screen on demand. Picking a tree node runs TV_AfterSelect, which reads
' the node's name, text and two image keys as the report ID, title, report file and stored
' procedure name. It then loads that report's rows from Sys_Report_Detail and lays out one label
' and dropdown per row in pnlReportSelect. The Process button runs pf_ProcessReport, which turns
' each dropdown into a stored procedure parameter, runs the procedure and shows the report. In the
' shown code only TV_AfterSelect sets the report fields, so processing does nothing until a node
' with parameters has been selected.
Option Explicit On

Imports FinDefTax.clsData
Imports FinDefTax.clsConnection
Imports System.Data.SqlClient

Public Class Rpt_Others
    Dim pclsReport As New clsReport
    ''' <summary>
    ''' Highest index of the parameter array, one less than the number of parameter rows;
    ''' pf_ProcessReport sizes SqlParam with it.
    ''' </summary>
    Dim intParameter As Integer
    Dim ParamValue() As SqlParameter
    Private sReportName As String
    Private sReportFile As String
    Private SID As String
    Private sProcedureName As String

    Private Sub Rpt_Others_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Form setup is delegated to the report helper instance held in pclsReport.
        pclsReport.gf_IntializeForm(Me)
        pclsReport.gf_SetMaxlength(Me, "", Nothing)


    End Sub

    Private Sub ToolBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProcessStripButton.Click, ViewStripButton.Click, CloseStripButton.Click

        ' Name is looked up late-bound on sender and matched against the toolbar button names.
        Select Case sender.name
            Case "ProcessStripButton"
                pf_ProcessReport()
            Case "CloseStripButton"
                gf_CloseForm(Me, Modified.Clean)

        End Select
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only once attached to a TreeView's AfterSelect event;
    ''' sender must be that TreeView.
    ''' </summary>
    Public Sub TV_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)
        Dim nodSelected As System.Windows.Forms.TreeNode
        Dim cboBoxDynamicControls As ComboBox
        Dim lblTextDynamicControls As Label
        Dim Point As Drawing.Point
        Dim WL As Integer, HL As Integer

        nodSelected = CType(sender, System.Windows.Forms.TreeView).SelectedNode
        SID = nodSelected.Name
        sReportName = nodSelected.Text
        ' The image keys carry the report file and stored procedure name, not images.
        sReportFile = nodSelected.ImageKey
        sProcedureName = nodSelected.SelectedImageKey

        WL = lvReports.Width
        HL = lvReports.Top
        ' The first row is placed relative to lvReports, e.g. width 800 and top 100 put the first
        ' label at (250, 70).
        Point.X = WL - 550
        Point.Y = HL - 30

        Try

            Dim sSQL, sWhere As String
            Dim dsReportParameter, dsCombo As DataSet
 
            sSQL = "Select * From Sys_Report_Detail " & _
                        "Where ReportID='" & SID & "'"


            dsReportParameter = gf_ExecuteDataset(sSQL)

            ' Disposing a control removes it from the panel, so disposing index 0 repeatedly
            ' empties the panel and ends the loop.
            Do While pnlReportSelect.Controls.Count > 0
                pnlReportSelect.Controls(0).Dispose()
            Loop
            pnlReportSelect.Controls.Clear()

            ' With no rows the panel stays empty, so pf_ProcessReport exits at its empty-panel
            ' check.
            If dsReportParameter.Tables(0).Rows.Count = 0 Then
                Exit Sub
            End If

            ' For example, 4 rows give 3, so SqlParam gets indexes 0 to 3.
            intParameter = dsReportParameter.Tables(0).Rows.Count - 1

            For intCount As Integer = 0 To dsReportParameter.Tables(0).Rows.Count - 1
                Dim drCurRow As DataRow = dsReportParameter.Tables(0).Rows(intCount)
                cboBoxDynamicControls = New ComboBox
                lblTextDynamicControls = New Label
                ' The ParameterID becomes the stored procedure parameter name in pf_ProcessReport.
                cboBoxDynamicControls.Name = CStr(drCurRow.Item("ParameterID"))
                lblTextDynamicControls.Text = CStr(drCurRow.Item("ParameterDesc"))

                dsCombo = Nothing

                'Dropdown List Box
                If lblTextDynamicControls.Text = "Company Name" Or lblTextDynamicControls.Text = "Company" Or lblTextDynamicControls.Text = "From Name" Or lblTextDynamicControls.Text = "To Name" Then
                    ' The first matching branch picks the filter appended to ParameterSelect. The
                    ' AccCode branch adds no WHERE, so its ParameterSelect must already end in a
                    ' WHERE or AND.
                    dsCombo = gf_ExecuteDataset(drCurRow.Item("ParameterSelect") & " WHERE CompanyID='" & gCompanyID & "'")
                ElseIf lblTextDynamicControls.Text = "From Company" Or lblTextDynamicControls.Text = "To Company" Then
                    dsCombo = gf_ExecuteDataset(CStr(drCurRow.Item("ParameterSelect")))
                ElseIf drCurRow.Item("ParameterName") = "AccCode" Then
                    dsCombo = gf_ExecuteDataset(drCurRow.Item("ParameterSelect") & " CompanyID='" & gCompanyID & "' " & drCurRow.Item("ParameterGroupBy"))
                ElseIf drCurRow.Item("ParameterName") = "GroupType" Then
                    dsCombo = gf_ExecuteDataset(drCurRow.Item("ParameterSelect") & " " & " WHERE A.CompanyID='" & gCompanyID & "' " & drCurRow.Item("ParameterGroupBy"))
                ElseIf drCurRow.Item("ParameterName") = "GroupReliefType" Then
                    dsCombo = gf_ExecuteDataset(drCurRow.Item("ParameterSelect") & " " & drCurRow.Item("ParameterGroupBy"))
                ElseIf lblTextDynamicControls.Text = "From Position" Or lblTextDynamicControls.Text = "To Position" Then
                    dsCombo = gf_ExecuteDataset(drCurRow.Item("ParameterSelect") & " " & drCurRow.Item("ParameterGroupBy"))
                ElseIf lblTextDynamicControls.Text = "From Category" Or lblTextDynamicControls.Text = "To Category" Or lblTextDynamicControls.Text = "From MainCategory" Or lblTextDynamicControls.Text = "To MainCategory" Or lblTextDynamicControls.Text = "From Sub Category" Or lblTextDynamicControls.Text = "To Sub Category" Then
                    dsCombo = gf_ExecuteDataset(drCurRow.Item("ParameterSelect") & " WHERE CompanyID='" & gCompanyID & "' " & drCurRow.Item("ParameterGroupBy"))
                Else
                    ' Any other parameter is filtered by both the current company and the current
                    ' fiscal year.
                    dsCombo = gf_ExecuteDataset(drCurRow.Item("ParameterSelect") & " WHERE CompanyID='" & gCompanyID & "' AND FiscalYear='" & gCurrentYear & "' " & drCurRow.Item("ParameterGroupBy"))
                End If

                cboBoxDynamicControls.DropDownStyle = ComboBoxStyle.DropDownList
                ' Column 0 becomes the value sent to the procedure and column 1 the visible text,
                ' so each ParameterSelect must return at least two columns.
                cboBoxDynamicControls.DataSource = dsCombo.Tables(0)
                cboBoxDynamicControls.DisplayMember = dsCombo.Tables(0).Columns(1).ToString
                cboBoxDynamicControls.ValueMember = dsCombo.Tables(0).Columns(0).ToString
                cboBoxDynamicControls.Size = New Size(250, 250)


                ' Company and year dropdowns are shown but locked at whatever the binding selects.
                If drCurRow.Item("ParameterDesc") = "Company Name" Or drCurRow.Item("ParameterDesc") = "Fiscal Year" Or drCurRow.Item("ParameterDesc") = "From Fiscal Year" Or drCurRow.Item("ParameterDesc") = "To Fiscal Year" Or drCurRow.Item("ParameterDesc") = "From Year" Or drCurRow.Item("ParameterDesc") = "To Year" Then
                    cboBoxDynamicControls.Enabled = False
                Else
                    cboBoxDynamicControls.Enabled = True
                End If

                pnlReportSelect.Controls.Add(lblTextDynamicControls)
                pnlReportSelect.Controls.Add(cboBoxDynamicControls)
                ' Label at Point, combo 100 pixels right, next row 30 down: starting at (250, 70)
                ' gives label (250, 70), combo (350, 70), next label (250, 100).
                lblTextDynamicControls.Location = Point
                Point.X = Point.X + 100
                cboBoxDynamicControls.Location = Point
                Point.Y = Point.Y + 30
                Point.X = Point.X - 100
                ' Upper bounds of a range default to the last item, so a range runs to the end of
                ' the list unless changed.
                If drCurRow.Item("ParameterDesc") = "To Position" Or drCurRow.Item("ParameterDesc") = "To Head" Or drCurRow.Item("ParameterDesc") = "To Item" Or drCurRow.Item("ParameterDesc") = "To Group" Or drCurRow.Item("ParameterDesc") = "To Category" Or drCurRow.Item("ParameterDesc") = "To Sub Category" Or drCurRow.Item("ParameterDesc") = "To MainCategory" Or drCurRow.Item("ParameterDesc") = "To Class" Then
                    cboBoxDynamicControls.SelectedIndex = cboBoxDynamicControls.Items.Count - 1
                End If
            Next
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try

    End Sub

    Private Sub pf_ProcessReport()
        Dim cboComboParameterControls As ComboBox
        Dim ds As DataSet
        Dim intCount As Integer = 0
        Dim blnParameter As Boolean
        Dim SqlParam() As SqlParameter
        Dim sDataSetName, sRptFile, ReportName As String
        Try

            If pnlReportSelect.Controls.Count = 0 Then Exit Sub

            ReportName = sReportName
            sRptFile = sReportFile
            sDataSetName = "DS_Temp_Rpt_QuanliyingSummary"

            ' One slot per parameter row, matching the one combo added for each row.
            ReDim SqlParam(intParameter)
            For ICount As Integer = 0 To pnlReportSelect.Controls.Count - 1
                ' Labels are skipped, and combos are read in the order they were added, which is
                ' the order of the rows.
                blnParameter = TypeOf pnlReportSelect.Controls(ICount) Is ComboBox
                If (blnParameter) Then

                    cboComboParameterControls = CType(pnlReportSelect.Controls(ICount), ComboBox)
                    ' Each value is sent as NVarChar(20) named "@" plus the ParameterID, taking
                    ' column 0 of the selected row.
                    SqlParam(intCount) = New SqlParameter("@" & cboComboParameterControls.Name & "", SqlDbType.NVarChar, 20)
                    SqlParam(intCount).Value = cboComboParameterControls.SelectedValue
                    intCount = intCount + 1
                End If
            Next
            ' The dataset name above is fixed and the same for every report.
            ds = gf_ExecuteStoredProcedureDataSet(CommandType.StoredProcedure, sProcedureName, SqlParam)
            'Calling generic function from the Report class  
            ShowForm(gclsReport.gf_ExecuteReport(ds, ReportName, sDataSetName, sRptFile, gCompanyName), mdiMain)

        Catch ex As Exception
            ' Any failure here goes to gf_ListingReportProcess instead of the shared error
            ' handler.
            gf_ListingReportProcess()
        End Try
    End Sub

End Class
