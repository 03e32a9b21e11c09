Partial Public Class clsReport

    ''' <summary>
    ''' Fills the report tree of Rpt_Others from Sys_Report_Main: one node for each root row (Parent
    ''' empty or NULL), in SortSeq order, with its reports added under it by AddSecTreeNodes. Each
    ''' node's Name is the ReportID, its Text the Description, its ImageKey the ReportName and its
    ''' SelectedImageKey the ParameterSelect, as TV_AfterSelect reads them. The tree fills the
    ''' form's report list area.
    ''' </summary>
    Public Sub AddTreeNodes(ByRef inForm As Rpt_Others)
        Dim dsRoot As DataSet
        Dim Menu As TreeNode

        TV.Dock = DockStyle.Fill
        inForm.lvReports.Controls.Add(TV)
        TV.BringToFront()
        AddHandler TV.AfterSelect, AddressOf inForm.TV_AfterSelect

        dsRoot = gf_ExecuteStoredProcedureDataSet(CommandType.Text, "Select * From Sys_Report_Main WHERE Parent IS NULL OR Parent=@Parent ORDER BY SortSeq", New SqlClient.SqlParameter("@Parent", ""))
        For Each drRoot As DataRow In dsRoot.Tables(0).Rows
            Menu = TV.Nodes.Add(CStr(drRoot.Item("ReportID")), CStr(drRoot.Item("Description")), IsDBStrNull(drRoot.Item("ReportName")), IsDBStrNull(drRoot.Item("ParameterSelect")))
            AddSecTreeNodes(inForm, CStr(drRoot.Item("ReportID")), Menu)
        Next
    End Sub

End Class
