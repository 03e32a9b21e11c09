Imports System.IO

''' <summary>J06 and J96: a company from an export file, and upgrading an old export file.</summary>
Public Class ImportTests

    ''' <summary>Exports the working company with the export screen's own code; returns the file.</summary>
    Private Shared Function Export() As String
        ' A GUID in "N" form gives each export its own empty folder.
        Dim folder As String = Path.Combine(TestProgram.TempRoot, "Export" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Ui.Run(Sub()
                   ' The screen is never shown: ExportData only needs its location box, and the
                   ' screen is disposed afterwards.
                   Dim screen As New T_Export
                   screen.txtLocation.Text = folder
                   Call New clsExport().ExportData(screen)
                   screen.Dispose()
               End Sub)
        Assert.Contains(TestProgram.Message("ExportSuccess"), Ui.Seen)
        ' Single fails unless the fresh folder holds exactly one XML file, the file just exported.
        Return Directory.GetFiles(folder, "*.xml").Single()
    End Function

    <Fact>
    Public Sub Import_AnExportFile_CreatesANewCompany()
        TestProgram.StartWithCompany("Alpha Sdn Bhd")
        Dim file As String = Export()
        Dim imported As Boolean
        Ui.Run(Sub()
                   Dim screen As New T_Import
                   ' A shared flag, set before Show, so the import adds a company instead of
                   ' replacing one.
                   T_Import.CreateNewCo = True
                   screen.Show()
                   screen.txtLocation.Text = file
                   ' The Import button restarts the program after this succeeds.
                   imported = New clsImport().ImportData(screen, True)
                   screen.Close()
               End Sub)
        Assert.True(imported)
        Assert.Contains(TestProgram.Message("ImportSuccess"), Ui.Seen)
        Dim companies As DataTable = clsConnection.gf_ExecuteDataset("SELECT M_CompanyProfile.CompanyID, CompanyName FROM M_CompanyProfile INNER JOIN M_UserGroup_Access ON M_CompanyProfile.CompanyID = M_UserGroup_Access.CompanyId WHERE LoginId = '1' ORDER BY M_CompanyProfile.CompanyID").Tables(0)
        ' Both companies share the name; the imported one gets id 2, and login 1 has access to
        ' both.
        Assert.Equal(New String() {"1 Alpha Sdn Bhd", "2 Alpha Sdn Bhd"}, companies.Rows.Cast(Of DataRow)().Select(Function(r) r(0) & " " & r(1)).ToArray())
        ' The new company gets twelve periods of its own.
        Assert.Equal(12, clsConnection.gf_ExecuteDataset("SELECT * FROM M_Period WHERE CompanyID = '2'").Tables(0).Rows.Count)
        ' The group the import creates (its id comes back from the procedure) gets its rights for the new company.
        Dim groupId As Object = clsConnection.gf_ExecuteDataset("SELECT MAX(Id) FROM M_UserGroup").Tables(0).Rows(0)(0)
        Assert.NotEmpty(clsConnection.gf_ExecuteDataset("SELECT * FROM M_GroupAccess WHERE CompanyId = '2' AND GroupId = '" & groupId & "'").Tables(0).Rows)
    End Sub

    <Fact>
    Public Sub Import_WithoutAFileOrItsPassword_IsRefused()
        Dim messages As New List(Of String)
        Ui.Run(Sub()
                   TestProgram.Start()
                   Dim screen As New T_Import
                   T_Import.CreateNewCo = True
                   screen.Show()
                   ' Each click is refused for its own reason: an empty location, a missing file,
                   ' and a ticked password box with no password.
                   screen.txtLocation.Text = ""
                   screen.ImportToolStripButton.PerformClick()
                   screen.txtLocation.Text = Path.Combine(Path.GetTempPath(), "missing.xml")
                   screen.ImportToolStripButton.PerformClick()
                   screen.chkSetPassword.Checked = True
                   screen.ImportToolStripButton.PerformClick()
                   screen.Close()
               End Sub)
        Assert.Equal(New String() {TestProgram.Message("SelectFile"), TestProgram.Message("InvalidFile"), TestProgram.Message("ImportPasswordReq")},
                     Ui.Seen.Where(Function(s) Not s.Contains("FMerge_Security.lic")).ToArray())
    End Sub

    <Fact>
    Public Sub UpgradeExportFile_BringsAnOldExportToTheCurrentLayout()
        TestProgram.StartWithCompany()
        Dim file As String = Export()
        Dim old As New DataSet
        old.ReadXml(file)
        ' Removing DepValue2 and writing the schema back gives the file an older layout.
        old.Tables("M_CompanyProfile").Columns.Remove("DepValue2")
        old.WriteXml(file, XmlWriteMode.WriteSchema)
        ' The upgrade runs from the main menu, and the function fills in the dialog it opens.
        Ui.Run(Sub() TestProgram.Main().UpgradeExportFileToolStripMenuItem.PerformClick(),
               Function(f As Form)
                   Dim dialog As FMergeUtilities.U_FormatImportXML = TryCast(f, FMergeUtilities.U_FormatImportXML)
                   If dialog Is Nothing Then Return False
                   dialog.txtLocation.Text = file
                   dialog.btnUpgrade.PerformClick()
                   dialog.btnClose.PerformClick()
                   Return True
               End Function)
        Dim upgraded As New DataSet
        upgraded.ReadXml(file)
        Assert.True(upgraded.Tables("M_CompanyProfile").Columns.Contains("DepValue2"))
        ' The upgrade adds the column back and fills it with 12 for the company row.
        Assert.Equal(12D, CDec(upgraded.Tables("M_CompanyProfile").Rows(0)("DepValue2")))
    End Sub

End Class
