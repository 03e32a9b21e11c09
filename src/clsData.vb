' Base class for record-editing forms: derived classes supply the validate, save, delete,
' initialise and retrieve operations, and the helpers here prepare, clear, show and close the
' Windows Forms those classes drive. gf_SetMaxlength walks a form's control tree and copies each
' tagged input's MaxLength from the matching column of a database result. It also hides
' HelpToolStripButton items, then replaces the caption with the M_Menu description for the form's
' name. gf_ClearForm walks the same kind of tree to blank inputs, ShowForm opens forms as MDI
' children, and gf_CloseForm disposes them together with the same-named control in mdiMain.plntab
' while decrementing mdiMain.iCounter. The remaining helpers only prompt and return the
' DialogResult; those taking a Modified value return DialogResult.None when it is Clean.
Option Explicit On
Imports FMergeControl
Imports System
Imports System.Windows.Forms

Public MustInherit Class clsData

    ''' <summary>
    ''' Dirty is the only value that makes gf_CloseForm, gf_DeleteInfo and gf_CheckInfo show a
    ''' prompt; with Clean they skip it, and the DialogResult they return stays None (0).
    ''' </summary>
    Public Enum Modified
        Clean = 0
        Dirty = 1
    End Enum

#Region "Enums"
    Public Enum FormInitialize
        InitializeStart = 0
        InitializeEnd = 1
    End Enum
#End Region

#Region "Subs & Functions"

    ''' <summary>
    ''' Each derived class implements these five operations; gf_RetrieveRecord hands back a DataSet
    ''' while the others report success as a Boolean.
    ''' </summary>
    Public MustOverride Function gf_Validate() As Boolean
    Public MustOverride Function gf_SaveRecord() As Boolean
    Public MustOverride Function gf_DeleteRecord() As Boolean
    Public MustOverride Function gf_IntializeForm() As Boolean
    Public MustOverride Function gf_RetrieveRecord() As DataSet

#End Region

#Region "Common Universal Functions/Sub"

    ''' <summary>
    ''' inTable decides the path: an empty or Nothing table name skips the max-length pass and only
    ''' hides help buttons and looks up the caption.
    ''' </summary>
    Public Sub gf_SetMaxlength(ByVal inForm As Form, ByVal inTable As String, Optional ByVal inSql As String = Nothing)

        ' Runs on every call, before either branch.
        clsCloseButtonRemove.Disable(inForm)

        Dim ds As DataSet
        Dim ctl As Control

        If inTable <> "" Then

            Dim strSql As String
            ' In VB a Nothing string compares equal to "", so both an omitted and an empty inSql
            ' take the default query.
            If inSql = Nothing Then
                ' 1<>2 is never true, so the result has no rows and only its column definitions
                ' are read below, keyed by each control's Tag; a custom inSql must return columns
                ' named like those Tags.
                strSql = "SELECT * FROM " & inTable & " WHERE 1<>2"
            Else
                strSql = inSql
            End If
            ds = clsConnection.gf_ExecuteDataset(strSql)

            For Each ctl In inForm.Controls

                ' A control with children is either an FMerge_TextboxThm, which is sized itself
                ' and not descended into, or a container that the private overload walks with the
                ' same DataSet.
                If ctl.Controls.Count > 0 Then

                    If TypeOf ctl Is FMerge_TextboxThm Then
                        If ctl.Tag <> "" Then
                            Dim x As FMerge_TextboxThm = ctl
                            ' A Tag naming no column makes Columns.Item return Nothing, and the
                            ' MaxLength read then throws; nothing here catches it, so it reaches
                            ' the caller.
                            x.MaxLength = ds.Tables(0).Columns.Item(ctl.Tag).MaxLength
                        End If
                    Else
                        'Recursive call, childbox exist
                        gf_SetMaxlength(ctl, ds)
                    End If

                Else

                    If ctl.Tag <> "" Then

                        ' Select Case True runs the first Case whose TypeOf test holds, so a
                        ' control matching several types gets the earlier branch.
                        Select Case True
                            Case TypeOf ctl Is Fmerge_TextBox

                                Dim thisBox As TextBoxBase = ctl
                                thisBox.MaxLength = ds.Tables(0).Columns.Item(thisBox.Tag).MaxLength

                            Case TypeOf ctl Is MaskedTextBox

                                Dim thisBox As MaskedTextBox = ctl
                                thisBox.MaxLength = ds.Tables(0).Columns.Item(thisBox.Tag).MaxLength

                            Case TypeOf ctl Is FMerge_TextboxThm

                                Dim thisBox As TextBoxBase = ctl
                                thisBox.MaxLength = ds.Tables(0).Columns.Item(thisBox.Tag).MaxLength

                            Case TypeOf ctl Is FMerge_ComboBox

                                Dim thisBox As FMerge_ComboBox = ctl
                                thisBox.MaxLength = ds.Tables(0).Columns.Item(thisBox.Tag).Maxlength
                            Case Else
                                'not using any of the  above controls
                                If ctl.Controls.Count > 0 Then
                                    gf_SetMaxlength(ctl, ds)
                                End If
                        End Select
                    Else

                        If ctl.Controls.Count > 0 Then
                            'Recursive call, childbox exist
                            gf_SetMaxlength(ctl, ds)
                        End If
                    End If
                End If

                ' Checked for each direct child after sizing; the item is looked up by key, so a
                ' ToolStrip without an item named HelpToolStripButton yields Nothing and the
                ' Visible read throws.
                If TypeOf ctl Is ToolStrip Then
                    Dim ts As ToolStrip = ctl
                    If ts.Items("HelpToolStripButton").Visible = True Then
                        ts.Items("HelpToolStripButton").Visible = False
                    End If
                ElseIf TypeOf ctl Is FMerge_ToolStrip Then
                    Dim ts As ToolStrip = ctl
                    If ts.Items("HelpToolStripButton").Visible = True Then
                        ts.Items("HelpToolStripButton").Visible = False
                    End If
                End If

            Next
            ' The two Generate Template captions keep their text; any other form has its caption
            ' replaced from the menu table.
            If inForm.Text <> "Generate Template (Capital Allowance)" And inForm.Text <> "Generate Template (Qualifying and Non Qualifying)" Then

                Dim strsql1 As String
                ' Only T_GenerateTemplate adds Parent='Tools', narrowing the lookup to rows under
                ' that parent.
                If inForm.Name = "T_GenerateTemplate" Then
                    ' Single quotes in the name are doubled so the SQL literal stays closed, e.g.
                    ' a name A'B becomes 'A''B'.
                    strsql1 = "SELECT Description FROM M_Menu WHERE Code= '" & inForm.Name.Replace("'", "''") & "' AND Parent='Tools'"
                Else
                    strsql1 = "SELECT Description FROM M_Menu WHERE Code= '" & inForm.Name.Replace("'", "''") & "'"
                End If
                ' The column-definition result is released before ds is reused for the caption
                ' query.
                ds.Dispose()
                ds = clsConnection.gf_ExecuteDataset(strsql1)

                Dim dt As DataTable

                dt = ds.Tables(0)
                ' No matching row leaves the caption unchanged; with several rows the first one is
                ' used.
                If dt.Rows.Count > 0 Then
                    inForm.Text = dt.Rows(0).Item("Description")
                End If
                dt = Nothing
            End If
        Else
            ' Without a table only top-level ToolStrips are checked: there is no recursion and no
            ' FMerge_ToolStrip test here.
            For Each ctl In inForm.Controls
                If TypeOf ctl Is ToolStrip Then
                    Dim ts As ToolStrip = ctl
                    If ts.Items("HelpToolStripButton").Visible = True Then
                        ts.Items("HelpToolStripButton").Visible = False
                    End If
                End If
            Next
            If inForm.Text <> "Generate Template (Capital Allowance)" And inForm.Text <> "Generate Template (Qualifying and Non Qualifying)" Then

                Dim strsql2 As String
                If inForm.Name = "T_GenerateTemplate" Then
                    strsql2 = "SELECT Description FROM M_Menu WHERE Code= '" & inForm.Name.Replace("'", "''") & "' AND Parent='Tools'"
                Else
                    strsql2 = "SELECT Description FROM M_Menu WHERE Code= '" & inForm.Name.Replace("'", "''") & "'"
                End If
                ds = clsConnection.gf_ExecuteDataset(strsql2)

                Dim dt As DataTable

                dt = ds.Tables(0)
                If dt.Rows.Count > 0 Then
                    inForm.Text = dt.Rows(0).Item("Description")
                End If
                dt = Nothing
            Else
                ' Template forms get this fixed help keyword only on this path; when a table is
                ' given they get none from this method.
                Dim str As String
                str = "Generate Template"
                mdiMain.FinDeferHelp.SetHelpKeyword(mdiMain, str.TrimEnd(" "))
            End If

        End If
    End Sub

    ''' <summary>
    ''' Recursive worker for the public overload: it iterates the children of the control passed in,
    ''' reusing the parameter as the loop variable, and applies the same Tag-to-column sizing and
    ''' HelpToolStripButton hiding at each level with the caller's DataSet.
    ''' </summary>
    Private Sub gf_SetMaxlength(ByRef inCtrl As Control, ByRef inDataset As DataSet)

        For Each inCtrl In inCtrl.Controls

            If inCtrl.Controls.Count > 0 Then

                If TypeOf inCtrl Is FMerge_TextboxThm Then
                    If inCtrl.Tag <> "" Then
                        Dim x As FMerge_TextboxThm = inCtrl

                        x.MaxLength = inDataset.Tables(0).Columns.Item(x.Tag).MaxLength
                    End If
                Else
                    'Recursive call, childbox exist
                    gf_SetMaxlength(inCtrl, inDataset)

                End If

            Else

                If inCtrl.Tag <> "" Then

                    Select Case True
                        Case TypeOf inCtrl Is Fmerge_TextBox

                            Dim thisBox As TextBoxBase = inCtrl
                            thisBox.MaxLength = inDataset.Tables(0).Columns.Item(thisBox.Tag).MaxLength

                        ' Here FMerge_TextboxThm is tested before MaskedTextBox and cast to its
                        ' own type, whereas the public overload tests it after MaskedTextBox and
                        ' casts to TextBoxBase.
                        Case TypeOf inCtrl Is FMerge_TextboxThm

                            Dim thisBox As FMerge_TextboxThm = inCtrl
                            thisBox.MaxLength = inDataset.Tables(0).Columns.Item(thisBox.Tag).MaxLength

                        Case TypeOf inCtrl Is MaskedTextBox

                            Dim thisBox As MaskedTextBox = inCtrl
                            thisBox.MaxLength = inDataset.Tables(0).Columns.Item(thisBox.Tag).MaxLength
                        Case TypeOf inCtrl Is FMerge_ComboBox
                            Dim thisBox As FMerge_ComboBox = inCtrl
                            thisBox.MaxLength = inDataset.Tables(0).Columns.Item(thisBox.Tag).Maxlength
                        Case Else
                            'not using any of the above controls
                            If inCtrl.Controls.Count > 0 Then
                                gf_SetMaxlength(inCtrl, inDataset)
                            End If
                    End Select
                Else
                    'TAG cannot be found, recursive call to go one level in
                    If inCtrl.Controls.Count > 0 Then
                        'Recursive call, childbox exist
                        gf_SetMaxlength(inCtrl, inDataset)
                    End If
                End If
            End If

            If TypeOf inCtrl Is ToolStrip Then
                Dim ts As ToolStrip = inCtrl
                If ts.Items("HelpToolStripButton").Visible = True Then
                    ts.Items("HelpToolStripButton").Visible = False
                End If
            ElseIf TypeOf inCtrl Is FMerge_ToolStrip Then
                Dim ts As ToolStrip = inCtrl
                If ts.Items("HelpToolStripButton").Visible = True Then
                    ts.Items("HelpToolStripButton").Visible = False
                End If
            End If

        Next
    End Sub

    ''' <summary>
    ''' Resets inputs in place: Fmerge_TextBox and MaskedTextBox to empty, FMerge_NumberBox to "0",
    ''' CheckBox to unchecked. Other types, FMerge_ComboBox included, keep their values, and
    ''' containers are entered only through Case Else, so children of a matched control are never
    ''' visited.
    ''' </summary>
    Public Sub gf_ClearForm(ByRef inForm As Form)
        Dim ctl As Control
        Dim objcheck

        For Each ctl In inForm.Controls

            Select Case True
                Case TypeOf ctl Is Fmerge_TextBox
                    ctl.Text = ""

                Case TypeOf ctl Is FMerge_NumberBox
                    ctl.Text = "0"

                Case TypeOf ctl Is MaskedTextBox
                    ctl.Text = ""

                Case TypeOf ctl Is CheckBox
                    ' objcheck is declared without a type, so Checked is set through late binding
                    ' on the cast CheckBox.
                    objcheck = CType(ctl, System.Windows.Forms.CheckBox)
                    objcheck.checked = False

                Case Else
                    'not using any of the above controls
                    If ctl.Controls.Count > 0 Then
                        'Recursive call, childbox exist
                        gf_ClearForm(ctl)
                    End If

            End Select
        Next
    End Sub

    ''' <summary>
    ''' Same rules one level down; the Form overload reaches this one because its loop variable is
    ''' typed Control.
    ''' </summary>
    Private Sub gf_ClearForm(ByRef ctrl As Control)
        Dim objcheck

        For Each ctrl In ctrl.Controls

            Select Case True
                Case TypeOf ctrl Is Fmerge_TextBox
                    ctrl.Text = ""

                Case TypeOf ctrl Is FMerge_NumberBox
                    ctrl.Text = "0"

                Case TypeOf ctrl Is MaskedTextBox
                    ctrl.Text = ""

                Case TypeOf ctrl Is CheckBox
                    objcheck = CType(ctrl, System.Windows.Forms.CheckBox)
                    objcheck.checked = False

                Case Else
                    'not using any of the above controls
                    If ctrl.Controls.Count > 0 Then
                        'Recursive call, childbox exist
                        gf_ClearForm(ctrl)
                    End If
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Returns Yes, No or Cancel from the prompt when blnDirty is Dirty, otherwise
    ''' DialogResult.None; an exception also yields None after being passed to
    ''' gclsError.gf_ErrorHandler.
    ''' </summary>
    Public Shared Function gf_CloseForm(ByVal inForm As Form, ByVal blnDirty As Modified) As DialogResult

        Dim tabCtl As TabControl
        Dim prevIndex As Integer = -1
        Dim ctrl As Control
        ' Only the first top-level FMerge_TabControl is used; its selection is cleared to -1
        ' before the prompt and restored only on Cancel.
        For Each ctrl In inForm.Controls
            Select Case True
                Case TypeOf ctrl Is FMerge_TabControl
                    tabCtl = CType(ctrl, TabControl)
                    prevIndex = tabCtl.SelectedIndex
                    tabCtl.SelectedIndex = -1
                    Exit For
            End Select
        Next

        Try
            Dim blnRes As DialogResult
            Dim iPanel As Panel
            If blnDirty = Modified.Dirty Then
                blnRes = MessageBox.Show("Save the changes?", "", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information)
                Select Case blnRes
                    ' No discards the edits: the form and its same-named plntab control are
                    ' disposed and iCounter drops by one. Yes takes no action here and is only
                    ' returned.
                    Case DialogResult.No

                        inForm.Dispose()

                        iPanel = CType(mdiMain.plntab, Panel)
                        ' If plntab holds no control with the form's name, Item returns Nothing
                        ' and Dispose throws into the Catch below, after the form itself is
                        ' already disposed.
                        iPanel.Controls.Item(inForm.Name).Dispose()
                        iPanel.Refresh()
                        mdiMain.iCounter -= 1
                        mdiMain.FinDeferHelp.SetHelpKeyword(mdiMain, "Welcome to FindeferTax Expenditures")

                    Case DialogResult.Cancel

                        inForm.Show()
                        inForm.Refresh()
                        ' tabCtl is Nothing when the form had no FMerge_TabControl; the empty
                        ' Catch absorbs that and any index the control rejects.
                        Try
                            tabCtl.SelectedIndex = prevIndex
                        Catch ex As Exception

                        End Try
                End Select
            Else
                ' Clean path: closes without asking, then disposes the first plntab control named
                ' VScrollBar1.
                inForm.Close()
                mdiMain.FinDeferHelp.SetHelpKeyword(mdiMain, "Welcome to FindeferTax Expenditures")
                iPanel = CType(mdiMain.plntab, Panel)
                For i As Integer = 0 To iPanel.Controls.Count - 1
                    Dim iName As String = iPanel.Controls(i).Name
                    If iName = "VScrollBar1" Then
                        iPanel.Controls(i).Dispose()
                        Exit For
                    End If
                Next
                iPanel = CType(mdiMain.plntab, Panel)
                ' The form's plntab control is removed and iCounter decremented only while plntab
                ' holds at least two controls; with a single control left, nothing more is
                ' disposed.
                If iPanel.Controls.Count >= 2 Then
                    iPanel.Controls.Item(inForm.Name).Dispose()
                    iPanel.Refresh()
                    mdiMain.iCounter -= 1
                End If
            End If
            gf_CloseForm = blnRes
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Prompt-only variant: closes nothing, returns Yes/No/Cancel when Dirty and None when Clean or
    ''' when MessageBox.Show throws.
    ''' </summary>
    Public Shared Function gf_CloseForm(ByVal blnDirty As Modified) As DialogResult

        Try
            Dim blnRes As DialogResult

            If blnDirty = Modified.Dirty Then
                blnRes = MessageBox.Show("Save the changes?", "", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information)

            End If

            gf_CloseForm = blnRes
        Catch ex As Exception
        End Try
    End Function

#End Region

#Region "Show Form Function"

    ''' <summary>
    ''' Opens the form class named frmName as an MDI child of mdiForm, or activates the open child
    ''' when plntab shows it is already open. Count is ByRef: "" after a new form is shown, "1" when
    ''' an existing one was activated.
    ''' </summary>
    Public Sub ShowForm(ByVal frmName As String, ByVal mdiForm As mdiMain, ByVal frmDisplayName As String, Optional ByRef Count As String = "", Optional ByRef Menu As M_Menu = Nothing)

        Dim iPanel As FMerge_Panel
        Dim frmObject As Form
        Dim ctl As Control
        ' The type is resolved as <assembly name>.<frmName> in the assembly defining mdiForm's
        ' type, so frmName must name a class in that root namespace with a parameterless
        ' constructor; the instance is created even when the form turns out to be open already.
        Try
            'Create new instance
            frmObject = CType(System.AppDomain.CurrentDomain.CreateInstanceAndUnwrap(mdiForm.GetType().Assembly.GetName().Name, mdiForm.GetType().Assembly.GetName().Name & "." & frmName), Form)
            'Tag it with the form name
            frmObject.Tag = frmName
            frmObject.MdiParent = mdiForm 'Any form which call this function will make it as the parent
            Count = ""
            ' An open form is recognised by a RadioButton in plntab whose Name equals the form
            ' name; assigning 1 stores "1" through implicit conversion.
            For Each ctl In CType(mdiForm.plntab, Panel).Controls
                If TypeOf ctl Is RadioButton Then
                    If ctl.Name = frmObject.Tag Then
                        Count = 1
                    End If
                End If
            Next

            If Count <> "" Then

                For n As Integer = 0 To mdiForm.MdiChildren.Length - 1

                    ' Children are matched by Name against the Tag; the open child's caption is
                    ' copied so the help keyword below uses it.
                    If mdiForm.MdiChildren(n).Name = frmObject.Tag Then
                        mdiForm.MdiChildren(n).Activate()
                        frmObject.Text = mdiForm.MdiChildren(n).Text
                    End If
                Next

            Else

                Animated.FormOption = Animated.AnimeForm.ShowForm

                If Not IsNothing(iPanel) Then
                    iPanel.Visible = False
                End If
                frmObject.Text = frmDisplayName
                Animated.FormOption = Animated.AnimeForm.HideForm

                ' Equal minimum and maximum sizes fix the window at its designed size.
                frmObject.MaximumSize = New System.Drawing.Size(frmObject.Width, frmObject.Height)
                frmObject.MinimumSize = New System.Drawing.Size(frmObject.Width, frmObject.Height)

                frmObject.MaximizeBox = False
                frmObject.StartPosition = FormStartPosition.CenterScreen
                frmObject.ControlBox = False

                frmObject.Show()
            End If

            ' The two Generate Template captions set no help keyword here; any other caption is
            ' used with trailing spaces trimmed.
            If Not (frmObject.Text = "Generate Template (Capital Allowance)" Or frmObject.Text = "Generate Template (Qualifying and Non Qualifying)") Then
                mdiMain.FinDeferHelp.SetHelpKeyword(mdiMain, frmObject.Text.TrimEnd(" "))
            End If

            ' The extra instance was needed only for its name and is disposed.
            If Count <> "" Then
                frmObject.Dispose()
            End If

        Catch ex As Exception
            ' Any failure, such as a frmName with no matching type, is reported with the full
            ' exception text.
            MessageBox.Show(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Sizes come from mdiMain, not from the mdiForm argument: a 900-pixel-high main window with a
    ''' 24-pixel menu strip gives 900 - 24 - 70 = 806. A form named M_Menu keeps its own size, and
    ''' the Manual start position keeps its Location.
    ''' </summary>
    Public Shared Sub ShowForm(ByVal frmName As Form, ByVal mdiForm As mdiMain)

        frmName.Tag = frmName.Name
        frmName.MdiParent = mdiForm

        If frmName.Name <> "M_Menu" Then
            frmName.Height = mdiMain.Height - mdiMain.MenuStrip.Height - 70
            frmName.Width = mdiMain.Width - 100
        End If

        frmName.MaximizeBox = False
        frmName.StartPosition = FormStartPosition.Manual
        frmName.Show()
        frmName.Activate()

    End Sub

#End Region

#Region " Common Messages "
    ''' <summary>
    ''' bDeleteDb only switches the wording to the company-deletion question; either way Clean shows
    ''' nothing and returns None, so callers must test for Yes rather than for anything but No.
    ''' </summary>
    Public Shared Function gf_DeleteInfo(ByVal blnDirty As Modified, Optional ByVal bDeleteDb As Boolean = False) As DialogResult

        Try
            Dim blnRes As DialogResult
            If bDeleteDb = False Then
                If blnDirty = Modified.Dirty Then
                    blnRes = MessageBox.Show("Do you want to delete this information?", "", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information)
                End If
            Else
                If blnDirty = Modified.Dirty Then
                    blnRes = MessageBox.Show("Are you sure you want to delete this company ?", "", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information)
                End If
            End If

            gf_DeleteInfo = blnRes
        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' Informational only: returns OK after the notice when Dirty and None when Clean.
    ''' </summary>
    Public Shared Function gf_CheckInfo(ByVal blnDirty As Modified) As DialogResult

        Try
            Dim blnRes As DialogResult

            If blnDirty = Modified.Dirty Then
                blnRes = MessageBox.Show("New record,unable to delete.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If

            gf_CheckInfo = blnRes
        Catch ex As Exception
        End Try

    End Function


    ''' <summary>
    ''' Always shows the notice and returns OK; only a failure inside MessageBox.Show leaves None
    ''' through the empty Catch.
    ''' </summary>
    Public Shared Function gf_ListingReportProcess() As DialogResult
        Try
            Dim blnRes As DialogResult
            blnRes = MessageBox.Show("Please select the report.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)

            gf_ListingReportProcess = blnRes

        Catch ex As Exception
        End Try
    End Function
#End Region

End Class
