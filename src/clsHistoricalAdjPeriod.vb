''' <summary>
''' Shows or hides historical-adjustment inputs and labels on a form based on the fiscal month, and
''' disables those inputs when a company-level lock flag is set. It has two parallel walks. The
''' visibility walk runs gf_CheckHistoricalAdjPeriod, then gf_CheckControl, then CheckControlSec,
''' CheckControlThd or CheckControlPanel. The lock walk runs gf_CheckHisAdjDataLock, then
''' gf_CheckHisAdjDataLockControl, then its Sec, Thd or Panel helpers. Each walk starts at top-level
''' FMerge_TabControl controls, visits the controls on each tab page, and hands nested TabControls,
''' GroupBoxes and Panels to helpers that match controls by fixed names. Both walks read the shared
''' globals gTransactionYearType and gCompanyID.
''' </summary>
Public Class clsHistoricalAdjPeriod

    Public Sub gf_CheckHistoricalAdjPeriod(ByVal inForm As Form, ByVal sFiscalMonth As String)
        Dim c As Control
        Dim d As Control
        ' When the transaction year type is "YEAR", the visibility of every control is left as it
        ' is.
        If gTransactionYearType = "YEAR" Then
            Exit Sub
        End If
        ' Both branches run the same walk, so any month text other than "System.Data.DataRowView"
        ' reaches gf_CheckControl. That text is what a DataRowView gives when converted to a
        ' string. The month-1 decision is made inside the helpers.
        If sFiscalMonth <> "1" And sFiscalMonth <> "System.Data.DataRowView" Then
            For Each c In inForm.Controls
                ' Only top-level FMerge_TabControl controls that have children are walked. Other
                ' containers on the form are not searched.
                If c.Controls.Count > 0 Then
                    If TypeOf c Is FMergeControl.FMerge_TabControl Then
                        gf_CheckControl(c, sFiscalMonth)
                    End If
                End If
            Next
        ElseIf sFiscalMonth <> "System.Data.DataRowView" Then
            For Each d In inForm.Controls
                If d.Controls.Count > 0 Then
                    If TypeOf d Is FMergeControl.FMerge_TabControl Then
                        gf_CheckControl(d, sFiscalMonth)
                    End If
                End If
            Next
        End If


    End Sub

    ''' <summary>
    ''' Searches two levels under the tab control: each tab page, then that page's direct children.
    ''' Containers found there go to the matching helper. Only the box and label named here are
    ''' toggled when they sit directly on a page.
    ''' </summary>
    Public Sub gf_CheckControl(ByRef inCtrl As Control, ByVal sFiscalMonth As String)
        Dim w As Control
        Dim a As System.Windows.Forms.Label
        Dim t As FMergeControl.FMerge_NumberBox
        Dim iCount As Integer

        For Each w In inCtrl.Controls
            ' inCtrl is ByRef, so after the loop the caller's variable refers to the last page
            ' visited.
            inCtrl = w
            For iCount = 0 To inCtrl.Controls.Count() - 1

                If TypeOf inCtrl.Controls(iCount) Is System.Windows.Forms.TabControl Then
                    CheckControlSec(inCtrl.Controls(iCount), sFiscalMonth)
                ElseIf TypeOf inCtrl.Controls(iCount) Is GroupBox Then
                    CheckControlThd(inCtrl.Controls(iCount), sFiscalMonth)
                ElseIf TypeOf inCtrl.Controls(iCount) Is System.Windows.Forms.Panel Then
                    CheckControlPanel(inCtrl.Controls(iCount), sFiscalMonth)
                ElseIf TypeOf inCtrl.Controls(iCount) Is FMergeControl.FMerge_NumberBox And inCtrl.Controls(iCount).Name = "txtHistoricalAdjustment" Then
                    t = inCtrl.Controls(iCount)
                    ' CDbl parses the text, so "1" and "01" both count as month 1 and show the
                    ' box. "2" hides it and sets its Text to 0. Non-numeric text raises an error
                    ' here, because nothing in this method catches it.
                    If CDbl(sFiscalMonth) <> 1 Then
                        t.Visible = False
                        t.Text = 0

                    Else
                        t.Visible = True
                    End If
                ElseIf TypeOf inCtrl.Controls(iCount) Is System.Windows.Forms.Label And inCtrl.Controls(iCount).Name = "lblHistoricalAdj" Then
                    a = inCtrl.Controls(iCount)
                    If CDbl(sFiscalMonth) <> 1 Then
                        a.Visible = False
                    Else
                        a.Visible = True
                    End If
                End If

            Next
        Next

    End Sub

    ''' <summary>
    ''' For a nested TabControl, looks at the direct children of each of its pages. Panels found
    ''' there go to CheckControlPanel. GroupBoxes at this level are not descended into.
    ''' </summary>
    Public Sub CheckControlSec(ByRef inCtrl As Control, ByVal sFiscalMonth As String)
        Dim w As Control
        Dim a As System.Windows.Forms.Label
        Dim t As FMergeControl.FMerge_NumberBox
        Dim iCount As Integer

        For Each w In inCtrl.Controls
            inCtrl = w
            For iCount = 0 To inCtrl.Controls.Count() - 1
                ' And binds before Or in VB, so the NumberBox type test applies only to the first
                ' name. The other names match on name alone, and the assignment to t then converts
                ' the matched control to FMerge_NumberBox.
                If TypeOf inCtrl.Controls(iCount) Is FMergeControl.FMerge_NumberBox And inCtrl.Controls(iCount).Name = "txtQualiACHistoricalAdj" _
                    Or inCtrl.Controls(iCount).Name = "txtNonQualiACHistoricalAdj" Or inCtrl.Controls(iCount).Name = "txtQualiDepHistoricalAdj" _
                    Or inCtrl.Controls(iCount).Name = "txtNonQualiDepHistoricalAdj" Or inCtrl.Controls(iCount).Name = "txtQualiPPHistoricalAdj" _
                    Or inCtrl.Controls(iCount).Name = "txtNonPPHistoricalAdj" Or inCtrl.Controls(iCount).Name = "txtQualiISHistoricalAdj" _
                    Or inCtrl.Controls(iCount).Name = "txtNonQualiISHistoricalAdj" Or inCtrl.Controls(iCount).Name = "txtHistoricalAdjustment" Or inCtrl.Controls(iCount).Name = "txtQualiGroupTot1" Then
                    t = inCtrl.Controls(iCount)
                    ' Same rule as in gf_CheckControl: any month other than 1 hides the box and
                    ' sets its Text to 0.
                    If CDbl(sFiscalMonth) <> 1 Then
                        t.Visible = False
                        t.Text = 0
                    Else
                        t.Visible = True
                    End If
                ElseIf TypeOf inCtrl.Controls(iCount) Is System.Windows.Forms.Label And inCtrl.Controls(iCount).Name = "lblQualiACHistoricalAdj" _
                    Or inCtrl.Controls(iCount).Name = "lblNonACHistoricalAdj" Or inCtrl.Controls(iCount).Name = "lblQualiDepHistoricalAdj" _
                    Or inCtrl.Controls(iCount).Name = "lblNonQualiDepHistoricalAdj" Or inCtrl.Controls(iCount).Name = "lblQualiPPHistoricalAdj" _
                    Or inCtrl.Controls(iCount).Name = "lblNonPPHistoricalAdj" Or inCtrl.Controls(iCount).Name = "lblQualiISHistoricalAdj" _
                    Or inCtrl.Controls(iCount).Name = "lblNonQualiISHistoricalAdj" Or inCtrl.Controls(iCount).Name = "lblHistoricalAdj" Then
                    a = inCtrl.Controls(iCount)
                    If CDbl(sFiscalMonth) <> 1 Then
                        a.Visible = False
                    Else
                        a.Visible = True
                    End If
                ElseIf TypeOf inCtrl.Controls(iCount) Is System.Windows.Forms.Panel Then
                    CheckControlPanel(inCtrl.Controls(iCount), sFiscalMonth)
                End If

            Next
        Next

    End Sub

    ''' <summary>
    ''' Checks only the GroupBox's direct children. Containers nested inside it are not searched.
    ''' </summary>
    Public Sub CheckControlThd(ByRef inCtrl As Control, ByVal sFiscalMonth As String)
        Dim w As Control
        Dim a As System.Windows.Forms.Label
        Dim t As FMergeControl.FMerge_NumberBox

        For Each w In inCtrl.Controls
            inCtrl = w
            ' This name list differs from the other helpers' lists and includes totals such as
            ' txtTotal and txtResidualGrandTot1. A control that moves to another kind of container
            ' is only toggled if its name is also in that container's list.
            If TypeOf inCtrl Is FMergeControl.FMerge_NumberBox And inCtrl.Name = "txtHistoricalAdj" _
                Or inCtrl.Name = "txtHistoricalAdjusment" Or inCtrl.Name = "txtQualiHistoricalAdj" Or inCtrl.Name = "txtResidualHistoricalAdj" Or inCtrl.Name = "txtTotal" Or inCtrl.Name = "txtQualiGroupTot1" Or inCtrl.Name = "txtResidualGrandTot1" Then
                t = inCtrl
                If CDbl(sFiscalMonth) <> 1 Then
                    t.Visible = False
                    t.Text = 0
                Else
                    t.Visible = True
                End If
            ElseIf TypeOf inCtrl Is System.Windows.Forms.Label And inCtrl.Name = "lblHistoricalAdj" _
                Or inCtrl.Name = "lblHistoricalAdjustment" Or inCtrl.Name = "lblQualiHistoricalAdj" Or inCtrl.Name = "lblResidualHistoricalAdj" Or inCtrl.Name = "lblTotal" Then
                a = inCtrl
                If CDbl(sFiscalMonth) <> 1 Then
                    a.Visible = False
                Else
                    a.Visible = True
                End If
            End If
        Next

    End Sub


    ''' <summary>
    ''' Applies the same toggle as CheckControlThd to a Panel's direct children, using its own name
    ''' lists.
    ''' </summary>
    Public Sub CheckControlPanel(ByRef inCtrl As Control, ByVal sFiscalMonth As String)
        Dim w As Control
        Dim a As System.Windows.Forms.Label
        Dim t As FMergeControl.FMerge_NumberBox

        For Each w In inCtrl.Controls
            inCtrl = w
            If TypeOf inCtrl Is FMergeControl.FMerge_NumberBox And inCtrl.Name = "txtQualiHistoricalAdj" _
                Or inCtrl.Name = "txtResiHistoricalAdj" Or inCtrl.Name = "txtHistoricalAdj" Or inCtrl.Name = "txtGroupTotal1" Or inCtrl.Name = "txtGroupTot1" Then
                t = inCtrl
                If CDbl(sFiscalMonth) <> 1 Then
                    t.Visible = False
                    t.Text = 0
                Else
                    t.Visible = True
                End If
            ElseIf TypeOf inCtrl Is System.Windows.Forms.Label And inCtrl.Name = "lblQualHistoricalAdj" _
                Or inCtrl.Name = "lblResiHistoricalAdj" Or inCtrl.Name = "lblHistoricalAdj" Then
                a = inCtrl
                If CDbl(sFiscalMonth) <> 1 Then
                    a.Visible = False
                Else
                    a.Visible = True
                End If

            End If
        Next

    End Sub


    ''' <summary>
    ''' DataLock names the M_CompanyProfile column to read. That column's value for gCompanyID
    ''' decides whether the matched inputs are disabled.
    ''' </summary>
    Public Sub gf_CheckHisAdjDataLock(ByVal inForm As Form, ByVal DataLock As String, ByVal sfiscalmonth As String)
        Dim sSql As String
        Dim sDataLock As String
        Dim myDataset As DataSet
        Dim dr As DataRow


        Dim c As Control
        ' Because the tests are joined with Or, this is true except when the month text is
        ' "System.Data.DataRowView" and the year type is not "YEAR".
        If sfiscalmonth = "1" Or sfiscalmonth <> "System.Data.DataRowView" Or gTransactionYearType = "YEAR" Then
            Try
                ' DataLock is placed into the SELECT list as written. Only gCompanyID has its
                ' single quotes doubled so it fits inside the string literal.
                sSql = "SELECT " & DataLock & " FROM M_CompanyProfile WHERE CompanyID= '" & Replace(gCompanyID, "'", "''") & "' "
                myDataset = clsConnection.gf_ExecuteDataset(sSql)
                ' Only the first column of the first row is read.
                If myDataset.Tables(0).Rows.Count > 0 Then
                    dr = myDataset.Tables(0).Rows(0)
                    sDataLock = dr(0)
                    dr = Nothing
                End If
                ' sDataLock is a String, so VB converts it to Boolean here. For example, "True" or
                ' "1" disables the matched inputs, while "False" or "0" leaves the form unchanged.
                If sDataLock Then
                    For Each c In inForm.Controls
                        If c.Controls.Count > 0 Then
                            If TypeOf c Is FMergeControl.FMerge_TabControl Then
                                gf_CheckHisAdjDataLockControl(c, sfiscalmonth)
                            End If
                        End If
                    Next
                Else
                    Exit Sub
                End If
            Catch ex As Exception
                ' Any failure in the query or the conversion goes to the shared error handler with
                ' True, instead of reaching the caller.
                gclsError.gf_ErrorHandler(ex, True)
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Follows the same two-level path as gf_CheckControl but only sets Enabled to False. Nothing
    ''' here re-enables a control, and sFiscalMonth is passed along without being read.
    ''' </summary>
    Public Sub gf_CheckHisAdjDataLockControl(ByRef inCtrl As Control, ByVal sFiscalMonth As String)

        Dim w As Control
        Dim a As System.Windows.Forms.Label
        Dim t As FMergeControl.FMerge_NumberBox
        Dim iCount As Integer

        For Each w In inCtrl.Controls
            inCtrl = w
            For iCount = 0 To inCtrl.Controls.Count() - 1

                If TypeOf inCtrl.Controls(iCount) Is System.Windows.Forms.TabControl Then
                    CheckHisAdjDataLockControlSec(inCtrl.Controls(iCount), sFiscalMonth)
                ElseIf TypeOf inCtrl.Controls(iCount) Is GroupBox Then
                    CheckHisAdjDataLockControlThd(inCtrl.Controls(iCount), sFiscalMonth)
                ElseIf TypeOf inCtrl.Controls(iCount) Is System.Windows.Forms.Panel Then
                    CheckHisAdjDataLockControlPanel(inCtrl.Controls(iCount), sFiscalMonth)
                ElseIf TypeOf inCtrl.Controls(iCount) Is FMergeControl.FMerge_NumberBox And inCtrl.Controls(iCount).Name = "txtHistoricalAdjustment" Or inCtrl.Controls(iCount).Name = "txtHACarryingAmount" Then
                    t = inCtrl.Controls(iCount)
                    t.Enabled = False
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Same traversal and name list as CheckControlSec, but disables the matched inputs instead of
    ''' hiding them. Labels are left as they are.
    ''' </summary>
    Public Sub CheckHisAdjDataLockControlSec(ByRef inCtrl As Control, ByVal sFiscalMonth As String)
        Dim w As Control
        Dim a As System.Windows.Forms.Label
        Dim t As FMergeControl.FMerge_NumberBox
        Dim iCount As Integer

        For Each w In inCtrl.Controls
            inCtrl = w
            For iCount = 0 To inCtrl.Controls.Count() - 1
                If TypeOf inCtrl.Controls(iCount) Is FMergeControl.FMerge_NumberBox And inCtrl.Controls(iCount).Name = "txtQualiACHistoricalAdj" _
                    Or inCtrl.Controls(iCount).Name = "txtNonQualiACHistoricalAdj" Or inCtrl.Controls(iCount).Name = "txtQualiDepHistoricalAdj" _
                    Or inCtrl.Controls(iCount).Name = "txtNonQualiDepHistoricalAdj" Or inCtrl.Controls(iCount).Name = "txtQualiPPHistoricalAdj" _
                    Or inCtrl.Controls(iCount).Name = "txtNonPPHistoricalAdj" Or inCtrl.Controls(iCount).Name = "txtQualiISHistoricalAdj" _
                    Or inCtrl.Controls(iCount).Name = "txtNonQualiISHistoricalAdj" Or inCtrl.Controls(iCount).Name = "txtHistoricalAdjustment" Or inCtrl.Controls(iCount).Name = "txtQualiGroupTot1" Then
                    t = inCtrl.Controls(iCount)
                    t.Enabled = False
                ElseIf TypeOf inCtrl.Controls(iCount) Is System.Windows.Forms.Panel Then
                    CheckHisAdjDataLockControlPanel(inCtrl.Controls(iCount), sFiscalMonth)
                End If

            Next
        Next

    End Sub

    ''' <summary>
    ''' Disables matched inputs among the GroupBox's direct children, using the same name list as
    ''' CheckControlThd.
    ''' </summary>
    Public Sub CheckHisAdjDataLockControlThd(ByRef inCtrl As Control, ByVal sFiscalMonth As String)
        Dim w As Control
        Dim a As System.Windows.Forms.Label
        Dim t As FMergeControl.FMerge_NumberBox

        For Each w In inCtrl.Controls
            inCtrl = w
            If TypeOf inCtrl Is FMergeControl.FMerge_NumberBox And inCtrl.Name = "txtHistoricalAdj" _
                Or inCtrl.Name = "txtHistoricalAdjusment" Or inCtrl.Name = "txtQualiHistoricalAdj" Or inCtrl.Name = "txtResidualHistoricalAdj" Or inCtrl.Name = "txtTotal" Or inCtrl.Name = "txtQualiGroupTot1" Or inCtrl.Name = "txtResidualGrandTot1" Then
                t = inCtrl
                t.Enabled = False
            End If
        Next

    End Sub


    ''' <summary>
    ''' Disables matched inputs among the Panel's direct children, using the same name list as
    ''' CheckControlPanel.
    ''' </summary>
    Public Sub CheckHisAdjDataLockControlPanel(ByRef inCtrl As Control, ByVal sFiscalMonth As String)
        Dim w As Control
        Dim a As System.Windows.Forms.Label
        Dim t As FMergeControl.FMerge_NumberBox

        For Each w In inCtrl.Controls

            inCtrl = w
            If TypeOf inCtrl Is FMergeControl.FMerge_NumberBox And inCtrl.Name = "txtQualiHistoricalAdj" _
               Or inCtrl.Name = "txtResiHistoricalAdj" Or inCtrl.Name = "txtHistoricalAdj" Or inCtrl.Name = "txtGroupTotal1" Or inCtrl.Name = "txtGroupTot1" Then
                t = inCtrl
                t.Enabled = False
            End If
        Next

    End Sub
End Class
