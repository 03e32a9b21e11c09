' Builds a tab menu, swaps a logo image on panels named panelBack as the form gains or loses
' focus, fits itself inside the main MDI window when first shown, and ends the whole application
' when closed. M_Menu_Load calls gf_ApplicationMain before clsMenu.CreateMenu fills TabMenu. The
' two set_Background overloads share one walk of the control tree: the form-level one scans the
' top controls and hands any container to the recursive one.
Imports System.Windows.Forms.Control

Public Class M_Menu
    Private pclsMenu As New clsMenu
    Private pclsMain As New clsMain
    Private Main As mdiMain
    Public iCounter As Integer
    Private m_SortingColumn As ColumnHeader
    Private ListView As New ListView
    Public Tabpages As Int32
    Private Sub M_Menu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        gf_ApplicationMain()

        pclsMenu.CreateMenu(TabMenu)

    End Sub

    Private Sub M_Menu_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Call set_Background(True)
    End Sub

    Private Sub M_Menu_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Call set_Background(False)
    End Sub


    Private Sub M_Menu_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Closing this form ends the application, not just this window.
        Application.Exit()
    End Sub

    Private Sub M_Menu_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Height leaves room for the parent's menu strip plus 70 pixels, and width is 15 pixels
        ' narrower than the parent.
        Me.Height = mdiMain.Height - mdiMain.MenuStrip.Height - 70
        Me.Width = mdiMain.Width - 15
        Me.Refresh()
        Me.CenterToParent()
    End Sub
    Private Sub set_Background(ByRef activate As Boolean)
        For Each ctrl As Control In Me.Controls
            ' Containers are only searched, so a panelBack panel that holds child controls never
            ' gets its image changed.
            If ctrl.Controls.Count > 0 Then
                Call set_Background(ctrl, activate)
            Else
                If TypeOf ctrl Is Panel Then
                    If ctrl.Name = "panelBack" Then
                        If activate Then
                            ctrl.BackgroundImage = My.Resources.ActivateLogo
                        Else
                            ctrl.BackgroundImage = My.Resources.DeactivateLogo
                        End If
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Recursive step that applies the same rule to each child of a container, to any depth.
    ''' </summary>
    Private Sub set_Background(ByRef ctrl As Control, ByRef activate As Boolean)
        For Each ctrl In ctrl.Controls
            If ctrl.Controls.Count > 0 Then
                Call set_Background(ctrl, activate)
            Else
                If TypeOf ctrl Is Panel Then
                    If ctrl.Name = "panelBack" Then
                        If activate Then
                            ctrl.BackgroundImage = My.Resources.ActivateLogo
                        Else
                            ctrl.BackgroundImage = My.Resources.DeactivateLogo
                        End If
                    End If
                End If
            End If
        Next
    End Sub
End Class
