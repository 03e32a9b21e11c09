' Lets the user pick, create, import or reconnect to a company. On load it reads a license file
' from the startup folder into myLicenseStructure. It then uses the activation key to decide
' whether the server-connection button and label show, and asks clsCompanySelection to fill the
' grid for sLoginId. Choosing a row stores the company ID both in this form and in the global
' gCompanyID, retrieves the record and closes the dialog with OK. Creating, importing and
' reconnecting each end by refilling the grid.
Option Explicit On
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Data.SqlClient
Imports System.IO
Public Class M_CompanySelection
#Region "Declarations"
    ''' <summary>
    ''' Holds the values read from a license file row; TrialVersion arrives as text and is converted
    ''' with CBool.
    ''' </summary>
    Structure LicenseStructure
        Public CompanyName As String
        Public CompanyRegister As String
        Public RegisterUser As String
        Public RegisterEmail As String
        Public RegisterUnique As String
        Public RegisterKey As String
        Public ProductID As String
        Public TrialVersion As Boolean
        Public ActivationKey As String
    End Structure

    Public myLicenseStructure As New LicenseStructure
    Private sWizard As FMergeWizard.W_NewCompany
    Private sImport As T_Import

    Private clsConnection As New clsConnection
    Private pclsCompanySelection As New clsCompanySelection
    Private pclsMain As New clsMain
    Private sCompanyID As String

    Dim sLoginId As String
    Private sForm As New mdiMain
    Private menu As New M_Menu
    Private pclsMenu As New clsMenu
    Private pclsLogin As New clsLogin
#End Region

#Region "Event Procedures"


    ''' <summary>
    ''' The license must be loaded before CheckProductCode reads ActivationKey; otherwise the key is
    ''' Nothing, Mid returns an empty string and the connection button is shown.
    ''' </summary>
    Private Sub M_CompanySelection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Check Product Code
        Call gf_LoadSecurity()
        CheckProductCode()
        pclsCompanySelection.gf_IntializeForm(Me, sLoginId)
    End Sub
    Private Sub dgCoSelection_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgCoSelection.CellClick
        ' These guards leave when nothing is selected or when a header cell is clicked, where
        ' RowIndex is -1.
        If dgCoSelection.SelectedRows.Count <= 0 Then Exit Sub
        If dgCoSelection.RowCount <= 0 OrElse e.RowIndex < 0 Then Exit Sub
        ' Cell 0 is taken as the company ID and is written to both the form field and the global
        ' gCompanyID.
        sCompanyID = dgCoSelection.CurrentRow.Cells(0).Value
        gCompanyID = dgCoSelection.CurrentRow.Cells(0).Value

        ' Column 4 opens the company profile. The menu tabs are cleared before CreateMenu rebuilds
        ' them, so repeated selections do not stack duplicate pages.
        If e.ColumnIndex = 4 Then
            pclsCompanySelection.gf_RetrieveRecord(Me, sCompanyID)

            ' Setting DialogResult ends the modal list and enables the windows it disabled, which
            ' hiding it does not do under Mono.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            menu.TabMenu.TabPages.Clear()
            clsData.ShowForm(menu, mdiMain)
            pclsMenu.CreateMenu(menu.TabMenu)
            pclsMain.ShowForm("M_CompanyProfile", mdiMain, "Company Profile")

            mdiMain.AddPanel("M_CompanyProfile", "Company Profile")
            Exit Sub
        ElseIf e.ColumnIndex = 5 Then
            pclsCompanySelection.gf_RetrieveRecord(Me, sCompanyID)
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Exit Sub
        End If
    End Sub

    Private Sub dgCoSelection_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgCoSelection.DoubleClick
        ' Unlike CellClick, only an empty grid is checked here, and CurrentRow is used as it
        ' stands.
        If dgCoSelection.RowCount <= 0 Then Exit Sub
        sCompanyID = dgCoSelection.CurrentRow.Cells(0).Value
        gCompanyID = dgCoSelection.CurrentRow.Cells(0).Value
        pclsCompanySelection.gf_RetrieveRecord(Me, sCompanyID)
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub
   
    Private Sub btnCreateCompany_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateCompany.Click
        ' The wizard gets this form's connection object and the global group ID. After the modal
        ' dialog closes, the grid is refilled so a new company can appear.
        sWizard = New FMergeWizard.W_NewCompany(clsConnection, gGroupId)
        sWizard.ShowDialog()
        pclsCompanySelection.gf_IntializeForm(Me, sLoginId)
    End Sub

    'Import Company
    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        sImport = New T_Import
        ' CreateNewCo is shared on T_Import and is set before the dialog opens, so the import runs
        ' in new-company mode.
        T_Import.CreateNewCo = True
        sImport.ShowDialog()
        pclsCompanySelection.gf_IntializeForm(Me, sLoginId)
    End Sub

#End Region

    Private Sub btnConnServer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnServer.Click
        ' All three checks must pass in order: connection information loads, the login ID changes,
        ' then the label updates. The grid is refilled only when gf_NetworkCount returns True.
        If gclsConnection.SelCompLoadConnectionInfomation Then
            If gclsConnection.ChangeGlobalModuleLoginId(Me) Then
                ' A Connser of 0 gives the server text and any other value gives the standalone
                ' text. DoEvents repaints the label before the network call runs.
                If Connser = 0 Then
                    lblConnServer.Text = "Server Connecting..."
                    System.Windows.Forms.Application.DoEvents()
                Else
                    lblConnServer.Text = "Standalone Connecting..."
                    System.Windows.Forms.Application.DoEvents()
                End If

                If pclsLogin.gf_NetworkCount Then
                    pclsCompanySelection.gf_IntializeForm(Me, sLoginId)
                End If
            End If
        End If
    End Sub

    Private Function CheckProductCode() As Object
        ' Characters 6 to 8 of ActivationKey are compared with "334". A match hides the button and
        ' label; otherwise both show, with text chosen by Connser.
        If Mid(myLicenseStructure.ActivationKey, 6, 3) = "334" Then
            btnConnServer.Visible = False
            lblConnServer.Visible = False
        Else
            btnConnServer.Visible = True
            lblConnServer.Visible = True
            If Connser = 0 Then
                lblConnServer.Text = "Server Connecting..."
                System.Windows.Forms.Application.DoEvents()
            Else
                lblConnServer.Text = "Standalone Connecting..."
                System.Windows.Forms.Application.DoEvents()
            End If
        End If

    End Function

    Private Function gf_LoadSecurity() As Boolean

        Try
            Dim dTable As Object = New Data.DataTable
            Dim dsSecurity As New Data.DataSet

            Dim myDataRow As Data.DataRow
            Dim RegStr As String
            Dim myGetStream As System.IO.FileStream

            ' FileMode.Open throws if the file is missing. The outer Catch then shows the error
            ' and the function returns False.
            RegStr = Application.StartupPath & "\FMerge_Security.lic"
            myGetStream = New FileStream(RegStr, FileMode.Open)
            Try
                Dim xmlSettings As New System.Xml.XmlReaderSettings
                ' DTDs are prohibited and no resolver is set, so the reader does not fetch
                ' external entities named in the file.
                xmlSettings.DtdProcessing = System.Xml.DtdProcessing.Prohibit
                xmlSettings.XmlResolver = Nothing
                dsSecurity.ReadXml(System.Xml.XmlReader.Create(myGetStream, xmlSettings))
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try

            myGetStream.Close()
            myGetStream.Dispose()

            dTable = dsSecurity.Tables.Item(dsSecurity.Tables.IndexOf("M_SecurityInformation"))

            ' Each row overwrites the same structure, so the last row's values are kept. Any trial
            ' row hides the connection button.
            For intRowIndex As Integer = 0 To dsSecurity.Tables(0).Rows.Count - 1
                myDataRow = dTable.DataSet.Tables(0).Rows(intRowIndex)

                With myDataRow
                    myLicenseStructure.CompanyName = .Item("CompanyName")
                    myLicenseStructure.CompanyRegister = .Item("CompanyRegister")
                    myLicenseStructure.RegisterUser = .Item("RegisterUser")
                    myLicenseStructure.RegisterEmail = .Item("RegisterEmail")
                    myLicenseStructure.RegisterUnique = .Item("RegisterUnique")
                    myLicenseStructure.RegisterKey = .Item("RegisterKey")
                    myLicenseStructure.ProductID = .Item("ProductID")
                    myLicenseStructure.ActivationKey = .Item("ActivationKey")
                    myLicenseStructure.TrialVersion = CBool(CStr(.Item("TrialVersion")))

                    If myLicenseStructure.TrialVersion Then
                        btnConnServer.Visible = False
                    End If
                End With

            Next intRowIndex
            ' This is reached only when no step threw; an exception leaves the default False.
            gf_LoadSecurity = True
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Function
End Class
