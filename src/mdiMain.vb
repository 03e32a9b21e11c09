''' <summary>
''' Acts as the application's main MDI window. On load it first checks whether another process with
''' the same executable name is running, and stops if so. Otherwise it runs startup and security
''' loading, reads connection information, and then either runs a database shrink procedure on a
''' network server or deletes a local log file, before showing the login form. Each child form that
''' opens gets a toggle button in plntab, placed left to right by the shared iCounter; clicking a
''' button brings back its child or, for Home, the menu form. Every command that closes the children
''' also clears plntab, resets iCounter to zero and re-adds Home, which keeps the counter in step
''' with the buttons.
''' </summary>
Public Class mdiMain
    Private pclsMain As New clsMain
    Private pclsMenu As New clsMenu
    Private pclsConnection As New clsConnection
    Public iCounter As Integer
    Public M_Menu As New M_Menu
    Private Shared RestartTimer As New Timer
    ''' <summary>
    ''' Set only by CheckInstanceOfApp when another process has the same name; Load and FormClosed
    ''' both read it.
    ''' </summary>
    Private bDuplicateInstance As Boolean
    Private Sub mdiMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' A duplicate instance exits Load before any login, so it skips the logout cleanup when it
        ' closes.
        If Not bDuplicateInstance Then
            pclsMain.LogoutRemove()
        End If
        Application.Exit()
    End Sub
    Private Sub mdiMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Must come first, because it hides the form, shows the splash dialog and sets
            ' bDuplicateInstance, which the next line tests.
            CheckInstanceOfApp()
            If bDuplicateInstance Then
                Exit Sub
            End If
            ' The help file is expected beside the executable, and the window's default help
            ' keyword is set to the welcome topic.
            FinDeferHelp.HelpNamespace = Application.StartupPath & "\FinDeferTax.chm"
            FinDeferHelp.SetHelpKeyword(Me, "Welcome to FindeferTax Expenditures")
            Call gf_ApplicationMain()
            If gclsSecurity.gf_LoadSecurity(Me) Then

                If gclsConnection.LoadConnectionInfomation Then
                    ' A network server gets a stored-procedure call given the configured database
                    ' file name; a local setup instead has its log file removed from the startup
                    ' folder.
                    If myServer.IsNetwork Then
                        Dim pParmDBName As New SqlClient.SqlParameter("@DBName", SqlDbType.NVarChar, 20)
                        pParmDBName.Value = pclsConnection.strDbFilename
                        clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, "Finproc_ShrinkDBSize", New SqlClient.SqlParameter() {pParmDBName})
                    Else
                        Dim Path As String = Application.StartupPath & "\DET_log.ldf"
                        If System.IO.File.Exists(Path) Then
                            System.IO.File.Delete(Path)
                        End If
                    End If
                    Dim M_Login As New M_Login
                    Call pclsMain.ShowForm("M_Login", Me, "", "", M_Menu)
                    ' Home is added right after login is shown, so on a fresh start it takes the
                    ' first slot, with iCounter at 1.
                    AddPanel("Home", "Home")
                Else
                    ' If connection information cannot be loaded, the application exits without
                    ' showing login.
                    Application.Exit()
                End If

            End If
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try

    End Sub
    Private Sub tvMainMenu_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim lvichild As New Form
            Dim MenuTreeViewNode As TreeNode = CType(sender, TreeView).SelectedNode
            ' Only a leaf node whose Tag is "True" opens a form. Its Name is used as the form name
            ' and as the button's name and caption, which lets button_Click find the child again
            ' by Name.
            If MenuTreeViewNode.GetNodeCount(False) = 0 Then
                If MenuTreeViewNode.Tag = "True" Then
                    Call pclsMain.ShowForm(MenuTreeViewNode.Name, Me, "", "", Nothing)
                    AddPanel(MenuTreeViewNode.Name, MenuTreeViewNode.Name)
                End If
            End If
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Sub
    Public Sub AddPanel(ByVal sFormname As String, ByVal sKey As String)
        ' The counter rises before the empty-key check, so a call with an empty sKey still uses up
        ' a slot.
        iCounter = iCounter + 1
        Dim [sTop] As Integer
        Dim Rbtn As New RadioButton
        If sKey = "" Then
            Exit Sub
        Else
            Rbtn.Appearance = Appearance.Button
            Rbtn.UseVisualStyleBackColor = True
            Rbtn.Name = sFormname
            Rbtn.Text = sKey
            Rbtn.Font = New Font("Tahoma", 7)
            Rbtn.TextAlign = ContentAlignment.MiddleCenter
            Rbtn.Tag = iCounter
            Rbtn.FlatStyle = FlatStyle.Popup

            AddHandler Rbtn.Click, AddressOf button_Click
            ' Each slot is the button width plus 3 pixels. For example, with a width of 100 and an
            ' X offset of 0, the fifth button would sit at 4*103+1 = 413. On a 600-pixel form the
            ' limit is 400, so that button wraps back to slot 1.
            If ((iCounter - 1) * (Rbtn.Width + 3)) + 1 + plntab.DisplayRectangle.X >= Me.Width - 200 Then
                iCounter = 1
                ' Every wrap sets Top to one button height, so buttons after a wrap stay on that
                ' second row.
                [sTop] = Rbtn.Height
            ElseIf plntab.Controls.Count > 0 AndAlso TypeOf plntab.Controls(plntab.Controls.Count - 1) Is RadioButton Then
                [sTop] = plntab.Controls(plntab.Controls.Count - 1).Top
            Else
                [sTop] = 1
            End If
            Rbtn.Location = New Point(((iCounter - 1) * (Rbtn.Width + 3)) + 1 + plntab.DisplayRectangle.X, [sTop])
            plntab.Controls.Add(Rbtn)
            ' Checking the new button unchecks the other radio buttons in plntab, so the newest
            ' form's button shows as selected.
            Rbtn.Checked = True
        End If
    End Sub
    Private Sub button_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Rbtn As RadioButton = CType(sender, RadioButton)
        ' Only a button that is checked after the click does anything.
        If Rbtn.Checked = True Then
            If Not Rbtn Is Nothing Then
                If Rbtn.Name = "Home" Then
                    ' If the menu form is hidden, its tabs are cleared and rebuilt before it is
                    ' shown again, so it never shows stale pages.
                    If M_Menu.Visible Then
                        M_Menu.BringToFront()
                        SideBarToolStripMenuItem.Checked = False
                    Else
                        SideBarToolStripMenuItem.Checked = True
                        M_Menu.TabMenu.TabPages.Clear()
                        clsData.ShowForm(M_Menu, Me)
                        pclsMenu.CreateMenu(M_Menu.TabMenu)
                    End If

                Else
                    ' Every child whose Name matches the button is activated, so if two children
                    ' share a name, the last one wins.
                    For frmActivate As Integer = 0 To Me.MdiChildren.Length - 1
                        If Me.MdiChildren(frmActivate).Name = Rbtn.Name Then
                            Me.MdiChildren(frmActivate).Activate()
                        End If
                    Next
                End If

            End If
        End If

    End Sub
    Private Sub StatusBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusBarToolStripMenuItem.Click
        plntab.Visible = StatusBarToolStripMenuItem.Checked
    End Sub
    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CascadeToolStripMenuItem.Click
        LayoutMdi(MdiLayout.Cascade)
    End Sub
    Private Sub TileVerticleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileVerticalToolStripMenuItem.Click
        LayoutMdi(MdiLayout.TileVertical)
    End Sub
    Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileHorizontalToolStripMenuItem.Click
        LayoutMdi(MdiLayout.TileHorizontal)
    End Sub
    Private Sub ArrangeIconsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArrangeIconsToolStripMenuItem.Click
        LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub
    Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseAllToolStripMenuItem.Click
        ' M_Menu is left open. All the other children are closed, and the panel is rebuilt with
        ' only Home.
        For Each child As Form In Me.MdiChildren
            If Not child.Name = "M_Menu" Then
                child.Hide()
                child.Close()
            End If
        Next
        plntab.Controls.Clear()
        iCounter = 0
        AddPanel("Home", "Home")

    End Sub
    Private Sub mdiMain_MdiChildActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MdiChildActivate

    End Sub
   
    Private Sub SelectCompanyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectCompanyToolStripMenuItem.Click
        For Each child As Form In Me.MdiChildren
            If Not child.Name = "M_Menu" Then
                child.Hide()
                child.Close()
            Else
                ' M_Menu is hidden rather than closed, so it can be shown again after the modal
                ' dialog returns.
                child.Hide()
            End If
        Next
        plntab.Controls.Clear()
        iCounter = 0
        AddPanel("Home", "Home")
        Dim frm As New M_CompanySelection
        ' ShowDialog blocks here until company selection ends, and only then is the menu restored.
        frm.ShowDialog()
        For Each child As Form In Me.MdiChildren
            If child.Name = "M_Menu" Then
                child.Show()
            End If
        Next
    End Sub

    Private Sub LogOutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogOutToolStripMenuItem.Click
        pclsMain.LogoutRemove()
        ' Logout cleanup runs before the restart, because the restarted process goes through Load
        ' and login again.
        Application.Restart()
    End Sub

    Private Sub AboutToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        gclsSecurity.pf_LoadAbout(Me)
    End Sub
  
    Private Sub HelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem.Click
        Dim actSheet As String = ActiveMdiChild.Text
        Dim _actSheet As String
        ' The help keyword is the active child's caption with trailing spaces removed.
        _actSheet = actSheet.TrimEnd(ChrW(32))
        System.Windows.Forms.Help.ShowHelp(Me, FinDeferHelp.HelpNamespace, HelpNavigator.KeywordIndex, _actSheet)
    End Sub

    Private Sub CheckInstanceOfApp()
        Me.Hide()
        SplashFrom.ShowDialog()
        ' Instances are found by executable name without its extension, and any count above one
        ' means another copy is running.
        Dim appName As String = Process.GetCurrentProcess.MainModule.ModuleName
        Dim appTitle As String = System.IO.Path.GetFileNameWithoutExtension(appName)
        Dim processes() As Process = System.Diagnostics.Process.GetProcessesByName(appTitle)
        If processes.Length > 1 Then
            bDuplicateInstance = True
            MessageBox.Show("There is an instance of this application running.", "FinDeferTax")
            ' Closing the form raises FormClosed, where bDuplicateInstance stops the logout
            ' cleanup.
            Me.Close()
            Application.Exit()
        Else
            Me.Show()
        End If
    End Sub
    Private Sub UpgradeExportFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpgradeExportFileToolStripMenuItem.Click
        For Each child As Form In Me.MdiChildren
            If Not child.Name = "M_Menu" Then
                child.Hide()
                child.Close()
            Else
                child.Hide()
            End If
        Next
        plntab.Controls.Clear()
        iCounter = 0
        AddPanel("Home", "Home")
        ' While the utility dialog is open, the help keyword points to its topic; once the menu
        ' form is shown again, the keyword goes back to the welcome topic.
        FinDeferHelp.SetHelpKeyword(Me, "Upgrade Export File")
        ' The form is held as Object, so ShowDialog is bound late, at run time.
        Dim frm As Object = New FMergeUtilities.U_FormatImportXML(gclsConnection, gclsError)
        frm.ShowDialog()
        For Each child As Form In Me.MdiChildren
            If child.Name = "M_Menu" Then
                FinDeferHelp.SetHelpKeyword(Me, "Welcome to FindeferTax Expenditures")
                child.Show()
            End If
        Next
    End Sub
End Class
