' Builds the application's main navigation from the M_MENU table and sends menu clicks on to
' forms. CreateMenu turns each top-level row into a tab and calls AddNodeSec, which fills that tab
' with a column of buttons for the row's children and a logo background. Clicking a button
' discards the previous secondary panel and calls AddNode, which lists the next level in a
' ListView with icons chosen by selectIcon. Clicking a list item opens its form through
' clsMain.ShowForm or, for W_WorkFlow, a modal wizard. currentTab and currentPanel carry state
' between these handlers, and the T_YearEnd and W_WorkFlow entries are gated by a Ga_View flag in
' M_GroupAccess.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports FinDefTax.clsConnection
Imports Fin_WorkFlow.W_WorkFlow
''' <summary>
''' Inherits clsData, whose five gf_ record members it must override; the menu logic itself calls
''' none of those five.
''' </summary>
Public Class clsMenu
    Inherits clsData


    ''' <summary>
    ''' Opens the form for a leaf menu code through ShowForm, from both AddNode and Lv_Click.
    ''' </summary>
    Private pclsMain As New clsMain
    ''' <summary>
    ''' Tab control last passed to AddNodeSec; btn_click and AddNode work on its selected page, so
    ''' CreateMenu must run before any button is clicked.
    ''' </summary>
    Private currentTab As TabControl
    ''' <summary>
    ''' Secondary panel built by the latest AddNode call; btn_click tries to remove and dispose it
    ''' from the selected tab before a new one is built.
    ''' </summary>
    Private currentPanel As Panel
    ''' <summary>
    ''' Set from the Ga_View column by the access checks in btn_click and Lv_Click; False means the
    ''' gated entry does not open. It is public, so other code can read the last result.
    ''' </summary>
    Public CloseForm As Boolean


    ''' <summary>
    ''' Handed to the workflow wizard's constructor in Lv_Click.
    ''' </summary>
    Dim clsConnection As New clsConnection
    ''' <summary>
    ''' Recreated for each W_WorkFlow click and disposed once its dialog closes.
    ''' </summary>
    Dim sWizard As Fin_WorkFlow.W_WorkFlow
    ''' <summary>
    ''' Form handed to every wizard this instance creates; as a field, the same form object is
    ''' reused across wizard runs.
    ''' </summary>
    Dim fWorkFlow As New Trx_BalancingAllowanceCharges
    Dim fWorkFlow2 As New Rpt_ChargeableIncome
    Dim fworkflow3 As New Rpt_QualifyingAndNon

    ''' <summary>
    ''' Reads the top-level rows in SortSeq order and adds one tab page per row, captioned with its
    ''' Description, then passes the row's Code to AddNodeSec to fill that page. Each pass builds a
    ''' fresh one-image ImageList and assigns it to the whole tab, so every page shows image index 0
    ''' of the last list assigned. With no top-level rows no page is added.
    ''' </summary>
    Public Function CreateMenu(ByVal Tab As TabControl) As Boolean
        Dim vWorkData As DataSet
        Dim vSQL As String
        Dim ImageMainmenu As ImageList
        Dim sCode As String
        vSQL = "SELECT * FROM M_MENU WHERE Parent='Top' ORDER BY SortSeq "
        Tab.Font = New System.Drawing.Font("Microsoft Sans Serif", 11)
        vWorkData = gf_ExecuteDataset(vSQL)
        With vWorkData.Tables(0)
            For i As Integer = 0 To .Rows.Count - 1
                ' Repeats the query's own Parent filter, so every returned row passes.
                If .Rows(i)("Parent") = "Top" Then
                    sCode = .Rows(i)("Code")
                    ImageMainmenu = New ImageList
                    ImageMainmenu.Images.Add(My.Resources.Resources.arrow_next_48_hot)
                    ImageMainmenu.ColorDepth = ColorDepth.Depth32Bit
                    ImageMainmenu.ImageSize = New Size(48, 44)
                    Tab.ImageList = ImageMainmenu
                    Tab.TabPages.Add(.Rows(i)("Description"))
                    ' The page just added is the last one, so Count - 1 addresses it; AddNodeSec
                    ' relies on the same fact.
                    Tab.TabPages(Tab.TabPages.Count - 1).ImageIndex = 0
                    Tab.TabPages(Tab.TabCount - 1).ForeColor = Color.Transparent
                    Call AddNodeSec(.Rows(i)("Code"), Tab)
                End If
            Next
        End With
    End Function

    ''' <summary>
    ''' Fills the most recently added tab page with a 230-pixel-wide panel of buttons, one per child
    ''' row of sCode in SortSeq order, and a stretched logo panel to its right. It must run right
    ''' after that page is added, because it writes to the last page rather than to one found by
    ''' name.
    ''' </summary>
    Public Sub AddNodeSec(ByVal sCode As String, ByVal Tab As TabControl)
        Dim vSQL As String
        Dim rs As New DataSet
        Dim lv As ListView
        Dim ITC_Group As Integer
        Dim pn As New Panel
        ' Single quotes in the code are doubled before it goes into the SQL text; the
        ' Parent<>'Top' clause returns no rows even when sCode is 'Top'.
        vSQL = "SELECT * FROM M_MENU  WHERE Parent='" & Replace(sCode, "'", "''") & "' AND Parent<>'Top' ORDER BY SortSeq"
        rs = gf_ExecuteDataset(vSQL)

        Dim p_X As Integer = 0
        Dim p_Y As Integer = 0
        Dim panelBackground As Panel
        panelBackground = New Panel
        ' Height follows the main window minus its menu strip, and the top and bottom anchors let
        ' the panel stretch as the window is resized.
        pn.Size = New Size(230, mdiMain.Height - mdiMain.MenuStrip.Height)
        pn.Location = New Point(0, 0)
        pn.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Top
        pn.BackColor = SystemColors.Highlight
        panelBackground.Name = "panelBack"
        ' Takes the width left of the main window after the button column and is 100 pixels
        ' shorter than the button panel.
        panelBackground.Size = New Size(mdiMain.Width - pn.Width, mdiMain.Height - mdiMain.MenuStrip.Height - 100)
        panelBackground.Location = New Point(230, 0)
        panelBackground.BackgroundImage = My.Resources.ActivateLogo
        panelBackground.BackgroundImageLayout = ImageLayout.Stretch

        With rs.Tables(0)
            For i As Integer = 0 To .Rows.Count - 1
                Dim btn As Button
                btn = New Button
                ' The button's Name holds the menu Code; btn_click and MouseClick both identify
                ' the entry by it.
                btn.Name = .Rows(i)("Code")
                btn.Text = .Rows(i)("Description")
                btn.Image = My.Resources.hpoint_right
                btn.ImageAlign = ContentAlignment.BottomRight
                btn.FlatStyle = FlatStyle.Flat
                btn.Size = New Size(230, 40)
                btn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9)
                btn.BackColor = SystemColors.Highlight
                btn.Location = New Point(p_X, p_Y)
                ' Buttons stack 40 pixels apart with no gap, so the first sits at y 0 and the
                ' third at y 80.
                p_Y = p_Y + 40
                pn.Controls.Add(btn)
                ' Click opens the section and MouseClick restyles the button column; a mouse click
                ' raises both.
                AddHandler btn.Click, AddressOf btn_click
                AddHandler btn.MouseClick, AddressOf MouseClick
            Next
            Tab.TabPages(Tab.TabCount - 1).Controls.Add(pn)
            Tab.TabPages(Tab.TabCount - 1).Controls.Add(panelBackground)
            ' Kept for btn_click and AddNode, which act on this control's selected page.
            currentTab = Tab
        End With
    End Sub

    ''' <summary>
    ''' Shows the children of sCode as a list over the logo area of the selected tab page and
    ''' records the new panel in currentPanel so the next button click can remove it. When sCode has
    ''' no child rows, the code itself is treated as a leaf and its form is opened directly.
    ''' </summary>
    Private Sub AddNode(ByVal sCode As String, ByVal Tab As TabControl)
        Dim vSQL As String
        Dim rs As New DataSet
        Dim lv As ListView
        Dim ITC_Group As Integer
        Dim pn As Panel
        Dim s_MenuCode As String
        Dim sFormType As String
        vSQL = "SELECT * FROM M_MENU  WHERE Parent='" & Replace(sCode, "'", "''") & "' AND Parent<>'Top' ORDER BY SortSeq"
        rs = gf_ExecuteDataset(vSQL)

        pn = New Panel
        pn.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
        pn.Name = "Secpanel"
        pn.BackColor = Color.White
        pn.Size = New Size(580, 420)
        ' Starts at x 230, beside the button column, on top of the logo panel once brought to the
        ' front.
        pn.Location = New Point(230, 0)
        currentPanel = pn


        lv = New ListView


        lv.View = View.List
        lv.Size = New Size(580, 500)
        lv.BackColor = Color.White
        lv.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
        lv.BorderStyle = Windows.Forms.BorderStyle.None

        With rs.Tables(0)
            For i As Integer = 0 To .Rows.Count - 1
                Dim imgList As ImageList
                imgList = New ImageList
                s_MenuCode = .Rows(i)("Code")
                ' A new ImageList holding every icon is built for each row and replaces
                ' lv.SmallImageList, so the list left in place is the one from the last row. Every
                ' list holds the same images in the same order, so indexes chosen for earlier rows
                ' still point at the right icons.
                ITC_Group = selectIcon(s_MenuCode, imgList)
                imgList.ImageSize = New Size(48, 46)
                lv.SmallImageList = imgList
                imgList.ColorDepth = ColorDepth.Depth32Bit
                Dim lvi As ListViewItem = New ListViewItem(CStr(.Rows(i)("Description")), ITC_Group)
                lvi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9)
                ' SubItems(1) carries the menu Code and Tag holds the row's Form value; Lv_Click
                ' reads both.
                lvi.SubItems.Add(.Rows(i)("Code"))
                lvi.Tag = .Rows(i)("Form")
                lv.Items.Add(lvi)
            Next
            pn.Controls.Add(lv)

            AddHandler lv.Click, AddressOf Lv_Click
            ' Added to the selected page, not the last one, because this runs from a button click
            ' after all tabs exist; BringToFront keeps it above the background panel.
            Tab.TabPages(Tab.SelectedIndex).Controls.Add(pn)
            pn.BringToFront()
        End With

        ' An empty list means sCode has no children, so the clicked code is opened as a form and
        ' also used as its caption.
        If lv.Items.Count = 0 Then
            Call pclsMain.ShowForm(sCode, mdiMain, sCode, sFormType, M_Menu)
            ' sFormType starts as Nothing, which VB treats as equal to an empty string, so
            ' AddPanel runs unless ShowForm assigns a non-empty value through a ByRef parameter.
            If sFormType = "" Then
                mdiMain.AddPanel(sCode, sCode)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles a section button: it first tears down the previous secondary panel, then opens the
    ''' section named by the button through AddNode, with a group access check first for T_YearEnd.
    ''' </summary>
    Public Sub btn_click(ByVal sender As Object, ByVal e As System.EventArgs)
        If currentTab.TabPages(currentTab.SelectedIndex).Controls.Count > 0 Then
            ' Remove does nothing when the panel sits on another tab; the Parent check below then
            ' skips disposal, so only a panel detached here is disposed.
            currentTab.TabPages(currentTab.SelectedIndex).Controls.Remove(currentPanel)
            If currentPanel IsNot Nothing AndAlso currentPanel.Parent Is Nothing Then
                ' AddNode builds a new image list for every list view, so each one is disposed
                ' here together with its panel.
                For Each c As Control In currentPanel.Controls
                    If TypeOf c Is ListView AndAlso CType(c, ListView).SmallImageList IsNot Nothing Then
                        CType(c, ListView).SmallImageList.Dispose()
                    End If
                Next
                currentPanel.Dispose()
                currentPanel = Nothing
            End If
        End If


        Dim b As Button = CType(sender, Button)
        ' T_YearEnd opens only when the user's group has an M_GroupAccess row for this menu code
        ' and the current company.
        If b.Name = "T_YearEnd" Then
            Dim rs As DataSet
            Dim sSQL As String
            Dim i As Integer
            sSQL = "select * From M_GroupAccess WHERE GroupId ='" & Replace(globalModule.gGroupId, "'", "''") & "' AND MenuCode='" & "T_YearEnd" & "' AND CompanyID = '" & Replace(gCompanyID, "'", "''") & "'"
            CloseForm = False
            rs = gf_ExecuteDataset(sSQL)
            With rs.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        ' The loop exits after its first pass, so only the first matching row's
                        ' Ga_View is used.
                        CloseForm = .Rows(i)("Ga_View")
                        Exit For
                    Next
                End If
            End With

            ' When no access row matches, CloseForm stays False and the section does not open.
            If CloseForm = False Then
                Exit Sub
            End If
            AddNode(b.Name, currentTab)
        Else
            AddNode(b.Name, currentTab)
        End If

    End Sub
    ''' <summary>
    ''' Marks the clicked button as selected by scanning its sibling controls: a sibling whose Name
    ''' matches gets the bold light-steel-blue style and every other one is reset to the default
    ''' look. Because matching is by Name, two buttons with the same menu Code would both look
    ''' selected.
    ''' </summary>
    Public Sub MouseClick(ByVal sender As Object, e As System.Windows.Forms.MouseEventArgs)

        Dim btn As Button = CType(sender, Button)

        Dim i As Integer = 0
        For i = 0 To btn.Parent.Controls.Count - 1
            If btn.Parent.Controls(i).Name = btn.Name Then
                btn.Parent.Controls(i).BackColor = Color.LightSteelBlue
                btn.Parent.Controls(i).ForeColor = Color.Beige
                btn.Parent.Controls(i).Font = New System.Drawing.Font("Microsoft Sans Serif", 9, FontStyle.Bold)
            Else
                btn.Parent.Controls(i).BackColor = SystemColors.Highlight
                btn.Parent.Controls(i).ForeColor = Color.Transparent
                btn.Parent.Controls(i).Font = New System.Drawing.Font("Microsoft Sans Serif", 9, FontStyle.Regular)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Opens the focused list item. Nothing happens unless the item's Form value from M_MENU equals
    ''' "True"; the W_WorkFlow code then goes through an access check and a modal wizard, and any
    ''' other code goes to ShowForm with its Code and Description.
    ''' </summary>
    Public Sub Lv_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim sFormType As String
        Dim rs As DataSet
        ' FocusedItem is used, so the action follows the item that has focus after the click.
        Dim lvi As ListViewItem = CType(sender, ListView).FocusedItem
        If lvi.Tag = "True" Then
            If lvi.SubItems(1).Text = "W_WorkFlow" Then
                Dim sSQL As String
                Dim i As Integer
                sSQL = "select * From M_GroupAccess WHERE GroupId ='" & Replace(globalModule.gGroupId, "'", "''") & "' AND MenuCode='" & "W_WorkFlow" & "' AND CompanyID = '" & Replace(gCompanyID, "'", "''") & "'"
                ' Reset first so a result left by an earlier check cannot open this entry.
                CloseForm = False
                rs = gf_ExecuteDataset(sSQL)
                With rs.Tables(0)
                    If .Rows.Count > 0 Then
                        ' Reads the same kind of access flag as the year-end check and shares
                        ' CloseForm with it. A missing row leaves it False, as reset above.
                        CloseForm = .Rows(0)("Ga_View")
                    End If
                End With

                If CloseForm = False Then
                    Exit Sub
                End If
                ' The wizard gets the shared connection object, the fWorkFlow form and the current
                ' company, year and year-type globals.
                sWizard = New Fin_WorkFlow.W_WorkFlow(clsConnection, fWorkFlow, gCompanyID, gCurrentYear, gTransactionYearType)
                sWizard.StartPosition = FormStartPosition.CenterScreen
                sWizard.Text = "Wizard for Property,Plant and Equipment (PEE)"
                ' The help keyword is the wizard caption with trailing spaces removed.
                mdiMain.FinDeferHelp.SetHelpKeyword(mdiMain, sWizard.Text.TrimEnd(" "c))
                ' ShowDialog blocks until the wizard closes, so Dispose runs only after that.
                sWizard.ShowDialog()
                sWizard.Dispose()
            Else
                ' The Code in SubItems(1) selects the form and the Description in SubItems(0)
                ' becomes its caption.
                Call pclsMain.ShowForm(lvi.SubItems(1).Text, mdiMain, lvi.SubItems(0).Text, sFormType, M_Menu)
                ' As in AddNode, AddPanel runs when sFormType is still empty after ShowForm.
                If sFormType = "" Then
                    mdiMain.AddPanel(lvi.SubItems(1).Text, lvi.SubItems(0).Text)
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Loads 56 icons into imglist in a fixed order and returns the position of the icon for sCode,
    ''' so the Add order and the Case numbers must change together. Example: M_UserUtility is the
    ''' 50th Add, so its Case returns 49. Several report and workflow codes reuse a transaction
    ''' icon; Rpt_DeferredIncome returns 21, like Trx_DeferredIncome. A code with no Case returns 0,
    ''' the M_CompanyProfile icon. The function has no As clause, so the Integer comes back as
    ''' Object and the caller converts it.
    ''' </summary>
    Private Function selectIcon(ByVal sCode As String, ByVal imglist As ImageList)
        Dim itcIndex As Integer

        imglist.Images.Add(My.Resources.Resources.M_CompanyProfile)
        imglist.Images.Add(My.Resources.Resources.M_AuditTeam)
        imglist.Images.Add(My.Resources.Resources.M_Period)
        imglist.Images.Add(My.Resources.Resources.M_ReportReferenceNo)
        imglist.Images.Add(My.Resources.Resources.M_TaxRate)
        imglist.Images.Add(My.Resources.Resources.M_CapitalAllowance)
        imglist.Images.Add(My.Resources.Resources.M_UserGroup)
        imglist.Images.Add(My.Resources.Resources.M_User)
        imglist.Images.Add(My.Resources.Resources.M_GroupAccess)
        imglist.Images.Add(My.Resources.Resources.M_MainCategory)
        imglist.Images.Add(My.Resources.Resources.M_SubCategory)
        imglist.Images.Add(My.Resources.Resources.M_QualifyingAndNon)
        imglist.Images.Add(My.Resources.Resources.M_Transfer)
        imglist.Images.Add(My.Resources.Resources.Trx_BalancingAllowanceCharges)
        imglist.Images.Add(My.Resources.Resources.M_FinanceLeaseCreditor)
        imglist.Images.Add(My.Resources.Resources.Trx_RepaymentSettlement)
        imglist.Images.Add(My.Resources.Resources.Trx_ProfitLossBeforeTax)
        imglist.Images.Add(My.Resources.Resources.Trx_NonDeductibleExpensesPD)
        imglist.Images.Add(My.Resources.Resources.Trx_DoubleDeductNonTax)
        imglist.Images.Add(My.Resources.Resources.Trx_NonBusinessIncome)
        imglist.Images.Add(My.Resources.Resources.Trx_NonDeductibleExpensesTD)
        imglist.Images.Add(My.Resources.Resources.Trx_DeferredIncome)
        imglist.Images.Add(My.Resources.Resources.Trx_ExpendituresUnrealisedGain)
        imglist.Images.Add(My.Resources.Resources.Trx_IndustrialAdjustmentAllowance)
        imglist.Images.Add(My.Resources.Resources.Trx_InvestmentTaxAllowance)
        imglist.Images.Add(My.Resources.Resources.Trx_ReinvestmentAllowance)
        imglist.Images.Add(My.Resources.Resources.Trx_CapitalAllowanceDetail)
        imglist.Images.Add(My.Resources.Resources.Trx_TaxWrittenDown)
        imglist.Images.Add(My.Resources.Resources.Trx_CapitalAllowanceSum)
        imglist.Images.Add(My.Resources.Resources.Trx_GroupRelief)
        imglist.Images.Add(My.Resources.Resources.Trx_BusinessLosses)
        imglist.Images.Add(My.Resources.Resources.Trx_CurrentTaxLiabilities)
        imglist.Images.Add(My.Resources.Resources.Trx_PaymentRecoveryTax)
        imglist.Images.Add(My.Resources.Resources.Trx_UnderOverProvisionTaxation)
        imglist.Images.Add(My.Resources.Resources.Trx_DeferredTaxLiabilities)
        imglist.Images.Add(My.Resources.Resources.Trx_EquityComponent)
        imglist.Images.Add(My.Resources.Resources.Trx_DefferedTaxAssets)
        imglist.Images.Add(My.Resources.Resources.Trx_UnderOverProvision)
        imglist.Images.Add(My.Resources.Resources.Rpt_ChargeableIncome)
        imglist.Images.Add(My.Resources.Resources.Rpt_Schedule0)
        imglist.Images.Add(My.Resources.Resources.Rpt_BalancingAllowanceCharges)
        imglist.Images.Add(My.Resources.Resources.Rpt_CapitalAllowance)
        imglist.Images.Add(My.Resources.Resources.Rpt_QualifyingAndNon)
        imglist.Images.Add(My.Resources.Resources.Rpt_FinanceLeaseCreditor)
        imglist.Images.Add(My.Resources.Resources.Rpt_DeferredTaxationSum)
        imglist.Images.Add(My.Resources.Resources.Rpt_TaxationSummary)
        imglist.Images.Add(My.Resources.Resources.Rpt_EquityMovement)
        imglist.Images.Add(My.Resources.Resources.Trx_Sec108TaxCredit)
        imglist.Images.Add(My.Resources.Resources.M_ComputationDepreciation)
        imglist.Images.Add(My.Resources.Resources.M_UserUtility)
        imglist.Images.Add(My.Resources.Resources.Trx_IndustrialAdjustmentAllowance_Deductible)
        imglist.Images.Add(My.Resources.Resources.Trx_InvestmentTaxAllowance_Deductible)
        imglist.Images.Add(My.Resources.Resources.Trx_ReinvestmentAllowance_Deductible)
        imglist.Images.Add(My.Resources.Resources.T_GenerateTemplate)
        imglist.Images.Add(My.Resources.Resources.T_CapitalAllowanceDetail)
        imglist.Images.Add(My.Resources.Resources.T_ImportQualifyingAndNon)

        Select Case sCode
            Case "M_CompanyProfile"
                itcIndex = 0
            Case "M_AuditTeam"
                itcIndex = 1
            Case "M_Period"
                itcIndex = 2
            Case "M_ReportReferenceNo"
                itcIndex = 3
            Case "M_TaxRate"
                itcIndex = 4
            Case "M_CapitalAllowance"
                itcIndex = 5
            Case "M_UserGroup"
                itcIndex = 6
            Case "M_User"
                itcIndex = 7
            Case "M_GroupAccess"
                itcIndex = 8
            Case "M_UserUtility"
                itcIndex = 49
            Case "M_MainCategory"
                itcIndex = 9
            Case "M_SubCategory"
                itcIndex = 10
            Case "M_QualifyingAndNon"
                itcIndex = 11
            Case "M_Transfer"
                itcIndex = 12
            Case "Trx_BalancingAllowanceCharges"
                itcIndex = 13
            Case "M_FinanceLeaseCreditor"
                itcIndex = 14
            Case "Trx_RepaymentSettlement"
                itcIndex = 15
            Case "Trx_ProfitLossBeforeTax"
                itcIndex = 16
            Case "Trx_NonDeductibleExpensesPD"
                itcIndex = 17
            Case "Trx_DoubleDeductNonTax"
                itcIndex = 18
            Case "Trx_NonBusinessIncome"
                itcIndex = 19
            Case "Trx_NonDeductibleExpensesTD"
                itcIndex = 20
            Case "Trx_DeferredIncome"
                itcIndex = 21
            Case "Trx_ExpendituresUnrealisedGain"
                itcIndex = 22
            Case "Trx_IndustrialAdjustmentAllowance"
                itcIndex = 23
            Case "Trx_InvestmentTaxAllowance"
                itcIndex = 24
            Case "Trx_ReinvestmentAllowance"
                itcIndex = 25
            Case "Trx_CapitalAllowanceDetail"
                itcIndex = 26
            ' Returns 28 while Trx_TaxWrittenDown below returns 27, matching the Add order, where
            ' TaxWrittenDown is added before CapitalAllowanceSum.
            Case "Trx_CapitalAllowanceSum"
                itcIndex = 28
            Case "Trx_TaxWrittenDown"
                itcIndex = 27
            Case "Trx_GroupRelief"
                itcIndex = 29
            Case "Trx_BusinessLosses"
                itcIndex = 30
            Case "Trx_CurrentTaxLiabilities"
                itcIndex = 31
            Case "Trx_PaymentRecoveryTax"
                itcIndex = 32
            Case "Trx_UnderOverProvisionTaxation"
                itcIndex = 33
            Case "Trx_DeferredTaxLiabilities"
                itcIndex = 34
            Case "Trx_EquityComponent"
                itcIndex = 35
            Case "Trx_DefferedTaxAssets"
                itcIndex = 36
            Case "Trx_UnderOverProvision"
                itcIndex = 37
            Case "Rpt_ChargeableIncome"
                itcIndex = 38
            Case "Rpt_Schedule0"
                itcIndex = 39
            Case "Rpt_BalancingAllowanceCharges"
                itcIndex = 40
            Case "Rpt_CapitalAllowance"
                itcIndex = 41
            Case "Rpt_QualifyingAndNon"
                itcIndex = 42
            Case "Rpt_FinanceLeaseCreditor"
                itcIndex = 43
            Case "Rpt_DeferredTaxationSum"
                itcIndex = 44
            Case "Rpt_TaxationSummary"
                itcIndex = 45
            Case "Rpt_EquityMovement"
                itcIndex = 46
            Case "Trx_Sec108TaxCredit"
                itcIndex = 47
            Case "Rpt_CapitalAllowanceSum"
                itcIndex = 28
            Case "Rpt_DeferredIncome"
                itcIndex = 21
            Case "Rpt_IndustrialAdjustmentAllowanceSummary"
                itcIndex = 23
            Case "Rpt_InvestmentTaxAllowanceSummary"
                itcIndex = 24
            Case "Rpt_NonBusinessIncome"
                itcIndex = 19
            Case "Rpt_NonDeductibleExpensesTD"
                itcIndex = 20
            Case "Rpt_ReinvestmentAllowanceSummary"
                itcIndex = 25
            Case "Rpt_Section108"
                itcIndex = 47
            Case "Rpt_CurrentTaxationLiabilities"
                itcIndex = 31
            Case "Rpt_ExpendituresUnrealisedGain"
                itcIndex = 22
            Case "M_ComputationDepreciation"
                itcIndex = 48
            Case "W_WorkFlow"
                itcIndex = 28
            Case "Trx_IndustrialAdjustmentAllowance_Deductible"
                itcIndex = 50
            Case "Trx_InvestmentTaxAllowance_Deductible"
                itcIndex = 51
            Case "Trx_ReinvestmentAllowance_Deductible"
                itcIndex = 52
            Case "T_GenerateTemplate"
                itcIndex = 53
            Case "T_CapitalAllowanceDetail"
                itcIndex = 54
            Case "T_ImportQualifyingAndNon"
                itcIndex = 55
            Case "Rpt_IndustrialAdjustmentAllowanceDeductibleSummary"
                itcIndex = 50
            Case "Rpt_ReinvestmentAllowanceDeductibleSummary"
                itcIndex = 52
            Case "Rpt_InvestmentTaxAllowanceDeductibleSummary"
                itcIndex = 51
        End Select
        Return itcIndex
    End Function

    ''' <summary>
    ''' Empty overrides required by clsData; with no body, each Boolean member returns False and
    ''' gf_RetrieveRecord returns Nothing.
    ''' </summary>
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

End Class
