' Moves one company's report reference numbers between the M_ReportReferenceNo form's text boxes
' and the database. gf_RetrieveRecord selects the row for gCompanyID and copies each column into
' its text box, and gf_SaveRecord reads those boxes back into stored-procedure parameters and
' calls the insert or update procedure. gf_DeleteRecord calls the delete procedure for the same
' company. All three take the company key from the shared gCompanyID value, not from the form.
' Each method with a Try block passes exceptions to gclsError.gf_ErrorHandler instead of
' rethrowing them.
Imports System.Data
Imports System.Data.SqlClient
Imports FMergeControl


''' <summary>
''' The parameterless overrides fill the clsData contract; the overloads that take the form or a
''' company ID do the work.
''' </summary>
Public Class clsReportReferenceNo
    Inherits clsData

    Public Overrides Function gf_DeleteRecord() As Boolean

    End Function

    Public Overrides Function gf_IntializeForm() As Boolean

    End Function

    ''' <summary>
    ''' The form is the only input, and the method changes only toolbar state.
    ''' </summary>
    Public Overloads Function gf_IntializeForm(ByRef inForm As M_ReportReferenceNo) As Boolean
        Try
            With inForm
                ' Turning off New keeps the user on the single reference-number record kept for
                ' each company.
                .NewToolStripButton.Enabled = False
            End With
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function
    Public Overrides Function gf_RetrieveRecord() As DataSet

    End Function

    Public Overrides Function gf_SaveRecord() As Boolean

    End Function


    ''' <summary>
    ''' The company key sent to the procedure is read from gCompanyID, so the row deleted is the
    ''' current company's, whatever sCompanyID holds.
    ''' </summary>
    Public Overloads Function gf_DeleteRecord(ByRef sCompanyID As String)
        Try
            ' NVarChar of size 20 matches the length used for the company key in the save
            ' parameters.
            Dim poParCompanyID As New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            Dim sSql As String = "Finproc_M_ReportReferenceNoDelete"
            poParCompanyID.Value = gCompanyID


            ' Only the company parameter is passed, so the delete procedure decides which rows go
            ' by company alone.
            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSql, _
                        poParCompanyID)


        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when the stored procedure call comes back without an exception; if
    ''' anything throws, the handler runs and the function keeps its default False.
    ''' </summary>
    Public Overloads Function gf_SaveRecord(ByRef inForm As M_ReportReferenceNo, ByRef sCompanyID As String) As Boolean
        Try
            ' Every parameter is declared NVarChar with size 20, so ADO.NET sends at most 20
            ' characters of each text box's text to the procedure.
            Dim poParCompanyID As New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            Dim poParScheduleB_1 As New SqlParameter("@ScheduleB1", SqlDbType.NVarChar, 20)
            Dim poParScheduleB_2 As New SqlParameter("@ScheduleB2", SqlDbType.NVarChar, 20)
            Dim poParScheduleB_3 As New SqlParameter("@ScheduleB3", SqlDbType.NVarChar, 20)
            Dim poParScheduleC As New SqlParameter("@ScheduleC", SqlDbType.NVarChar, 20)
            Dim poParScheduleD As New SqlParameter("@ScheduleD", SqlDbType.NVarChar, 20)
            Dim poParScheduleE As New SqlParameter("@ScheduleE", SqlDbType.NVarChar, 20)
            Dim poParScheduleG As New SqlParameter("@ScheduleG", SqlDbType.NVarChar, 20)
            Dim poParScheduleI_1 As New SqlParameter("@ScheduleI1", SqlDbType.NVarChar, 20)
            Dim poParScheduleI_1_1 As New SqlParameter("@ScheduleI11", SqlDbType.NVarChar, 20)
            Dim poParScheduleI_1_2 As New SqlParameter("@ScheduleI12", SqlDbType.NVarChar, 20)
            Dim poParScheduleI_2 As New SqlParameter("@ScheduleI2", SqlDbType.NVarChar, 20)
            Dim poParScheduleI_1_3 As New SqlParameter("@ScheduleI13", SqlDbType.NVarChar, 20)
            Dim poParScheduleI_3 As New SqlParameter("@ScheduleI3", SqlDbType.NVarChar, 20)
            Dim poParScheduleJ_2 As New SqlParameter("@ScheduleJ2", SqlDbType.NVarChar, 20)
            Dim poParScheduleJ_2_1 As New SqlParameter("@ScheduleJ21", SqlDbType.NVarChar, 20)
            Dim poParScheduleJ_3 As New SqlParameter("@ScheduleJ3", SqlDbType.NVarChar, 20)
            Dim poParScheduleO As New SqlParameter("@ScheduleO", SqlDbType.NVarChar, 20)
            Dim poParScheduleP As New SqlParameter("@ScheduleP", SqlDbType.NVarChar, 20)
            Dim poParScheduleP_1_1 As New SqlParameter("@ScheduleP11", SqlDbType.NVarChar, 20)
            Dim poParScheduleP_1_2 As New SqlParameter("@ScheduleP12", SqlDbType.NVarChar, 20)
            Dim poParScheduleP_2 As New SqlParameter("@ScheduleP2", SqlDbType.NVarChar, 20)
            Dim poParScheduleP_2_1 As New SqlParameter("@ScheduleP21", SqlDbType.NVarChar, 20)
            Dim poParScheduleP_2_2 As New SqlParameter("@ScheduleP22", SqlDbType.NVarChar, 20)
            Dim poParScheduleQ As New SqlParameter("@ScheduleQ", SqlDbType.NVarChar, 20)
            Dim poParScheduleQ_1 As New SqlParameter("@ScheduleQ1", SqlDbType.NVarChar, 20)
            Dim poParScheduleQ_2 As New SqlParameter("@ScheduleQ2", SqlDbType.NVarChar, 20)
            Dim poParStep4 As New SqlParameter("@Step4", SqlDbType.NVarChar, 20)
            Dim poParStep5 As New SqlParameter("@Step5", SqlDbType.NVarChar, 20)
            Dim poParStep6 As New SqlParameter("@Step6", SqlDbType.NVarChar, 20)

            Dim sSql As String

            ' An empty sCompanyID picks insert and any other value picks update; for example ""
            ' gives Finproc_M_ReportReferenceNoInsert, while "C01" gives
            ' Finproc_M_ReportReferenceNoUpdate. In VB, Nothing = "" is True, so Nothing also
            ' picks insert.
            If sCompanyID = "" Then
                sSql = "Finproc_M_ReportReferenceNoInsert"

            Else : sSql = "Finproc_M_ReportReferenceNoUpdate"
            End If
            ' The key comes from gCompanyID whichever procedure runs, so sCompanyID only chooses
            ' between insert and update.
            poParCompanyID.Value = gCompanyID
            poParScheduleB_1.Value = inForm.txtScheduleB1.Text
            poParScheduleB_2.Value = inForm.txtScheduleB2.Text
            poParScheduleB_3.Value = inForm.txtScheduleB3.Text
            poParScheduleC.Value = inForm.txtScheduleC.Text
            poParScheduleD.Value = inForm.txtScheduleD.Text
            poParScheduleE.Value = inForm.txtScheduleE.Text
            poParScheduleG.Value = inForm.txtScheduleG.Text
            poParScheduleI_1.Value = inForm.txtScheduleI_1.Text
            poParScheduleI_1_1.Value = inForm.txtScheduleI_1_1.Text
            poParScheduleI_1_2.Value = inForm.txtScheduleI_1_2.Text
            poParScheduleI_2.Value = inForm.txtScheduleI_2.Text
            poParScheduleI_1_3.Value = inForm.txtScheduleI_1_3.Text
            poParScheduleI_3.Value = inForm.txtScheduleI_3.Text
            poParScheduleJ_2.Value = inForm.txtScheduleJ_2.Text
            poParScheduleJ_2_1.Value = inForm.txtScheduleJ_2_1.Text
            poParScheduleJ_3.Value = inForm.txtScheduleJ_3.Text
            poParScheduleO.Value = inForm.txtScheduleO.Text
            poParScheduleP.Value = inForm.txtScheduleP.Text
            poParScheduleP_1_1.Value = inForm.txtScheduleP_1_1.Text
            poParScheduleP_1_2.Value = inForm.txtScheduleP_1_2.Text
            poParScheduleP_2.Value = inForm.txtScheduleP_2.Text
            poParScheduleP_2_1.Value = inForm.txtScheduleP_2_1.Text
            ' The text box is named txtSecheduleP_2_2 on the form; this spelling must match the
            ' control name or the code will not compile.
            poParScheduleP_2_2.Value = inForm.txtSecheduleP_2_2.Text
            poParScheduleQ.Value = inForm.txtScheduleQ.Text
            poParScheduleQ_1.Value = inForm.txtScheduleQ_1.Text
            poParScheduleQ_2.Value = inForm.txtScheduleQ_2.Text
            poParStep4.Value = inForm.txtStep4.Text
            poParStep5.Value = inForm.txtStep5.Text
            poParStep6.Value = inForm.txtStep6.Text

            ' The parameters are passed in the order they were declared. The names, such as
            ' @ScheduleI11, drop the underscores that the table columns read in gf_RetrieveRecord
            ' use, such as ScheduleI_1_1.
            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSql, _
                        poParCompanyID, poParScheduleB_1, poParScheduleB_2, poParScheduleB_3, poParScheduleC, _
                        poParScheduleD, poParScheduleE, poParScheduleG, poParScheduleI_1, poParScheduleI_1_1, _
                        poParScheduleI_1_2, poParScheduleI_2, poParScheduleI_1_3, poParScheduleI_3, _
                        poParScheduleJ_2, poParScheduleJ_2_1, poParScheduleJ_3, poParScheduleO, _
                        poParScheduleP, poParScheduleP_1_1, poParScheduleP_1_2, poParScheduleP_2, _
                        poParScheduleP_2_1, poParScheduleP_2_2, poParScheduleQ, _
                        poParScheduleQ_1, poParScheduleQ_2, poParStep4, poParStep5, poParStep6, Nothing)
            ' Set only after the call returns, so a failed insert or update leaves the result
            ' False.
            gf_SaveRecord = True
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    ''' <summary>
    ''' Fills the form from the first row found for gCompanyID. When no row matches, every text box
    ''' keeps its current text.
    ''' </summary>
    Public Overloads Function gf_RetrieveRecord(ByRef inForm As M_ReportReferenceNo, ByRef sCompanyID As String) As Boolean
        Dim dtsReportReference As DataSet
        Dim sSql As String
        Dim drReportReferenceNo As DataRow

        Try
            ' Single quotes in the key are doubled before it is put inside the literal, so O'Neil
            ' becomes 'O''Neil' and the quote cannot end the string early.
            sSql = "SELECT * FROM M_ReportReferenceNo WHERE CompanyID= '" & Replace(gCompanyID, "'", "''") & "'"
            dtsReportReference = clsConnection.gf_ExecuteDataset(sSql)

            ' Only Rows(0) is read; if several rows share the company ID, the rest are ignored.
            If dtsReportReference.Tables(0).Rows.Count > 0 Then
                drReportReferenceNo = dtsReportReference.Tables(0).Rows(0)
                With inForm
                    ' Each Item value is converted to String for Text. A DBNull in any column
                    ' throws InvalidCastException, which the Catch below sends to the error
                    ' handler, and the boxes after that column are left unfilled.
                    .txtCompanyID.Text = drReportReferenceNo.Item("CompanyID")
                    .txtScheduleB1.Text = drReportReferenceNo.Item("ScheduleB1")
                    .txtScheduleB2.Text = drReportReferenceNo.Item("ScheduleB2")
                    .txtScheduleB3.Text = drReportReferenceNo.Item("ScheduleB3")
                    .txtScheduleC.Text = drReportReferenceNo.Item("ScheduleC")
                    .txtScheduleD.Text = drReportReferenceNo.Item("ScheduleD")
                    .txtScheduleE.Text = drReportReferenceNo.Item("ScheduleE")
                    .txtScheduleG.Text = drReportReferenceNo.Item("ScheduleG")
                    .txtScheduleI_1.Text = drReportReferenceNo.Item("ScheduleI_1")
                    .txtScheduleI_1_1.Text = drReportReferenceNo.Item("ScheduleI_1_1")
                    .txtScheduleI_1_2.Text = drReportReferenceNo.Item("ScheduleI_1_2")
                    .txtScheduleI_2.Text = drReportReferenceNo.Item("ScheduleI_2")
                    .txtScheduleI_1_3.Text = drReportReferenceNo.Item("ScheduleI_1_3")
                    .txtScheduleI_3.Text = drReportReferenceNo.Item("ScheduleI_3")
                    .txtScheduleJ_2.Text = drReportReferenceNo.Item("ScheduleJ_2")
                    .txtScheduleJ_2_1.Text = drReportReferenceNo.Item("ScheduleJ_2_1")
                    .txtScheduleJ_3.Text = drReportReferenceNo.Item("ScheduleJ_3")
                    .txtScheduleO.Text = drReportReferenceNo.Item("ScheduleO")
                    .txtScheduleP.Text = drReportReferenceNo.Item("ScheduleP")
                    .txtScheduleP_1_1.Text = drReportReferenceNo.Item("ScheduleP_1_1")
                    .txtScheduleP_1_2.Text = drReportReferenceNo.Item("ScheduleP_1_2")
                    .txtScheduleP_2.Text = drReportReferenceNo.Item("ScheduleP_2")
                    .txtScheduleP_2_1.Text = drReportReferenceNo.Item("ScheduleP_2_1")
                    ' Same txtSecheduleP_2_2 control that gf_SaveRecord reads, so whatever the
                    ' ScheduleP_2_2 column holds makes the round trip.
                    .txtSecheduleP_2_2.Text = drReportReferenceNo.Item("ScheduleP_2_2")
                    .txtScheduleQ.Text = drReportReferenceNo.Item("ScheduleQ")
                    .txtScheduleQ_1.Text = drReportReferenceNo.Item("ScheduleQ_1")
                    .txtScheduleQ_2.Text = drReportReferenceNo.Item("ScheduleQ_2")
                    .txtStep4.Text = drReportReferenceNo.Item("Step4")
                    .txtStep5.Text = drReportReferenceNo.Item("Step5")
                    .txtStep6.Text = drReportReferenceNo.Item("Step6")

                End With

            End If
        Catch ex As System.Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function
    ''' <summary>
    ''' Returns True unless setting the result throws, so any input on the form passes. Here the
    ''' handler gets False as its second argument, where the other methods pass True.
    ''' </summary>
    Public Overloads Function gf_Validate(ByRef inForm As M_ReportReferenceNo) As Boolean
        Try
            gf_Validate = True
        Catch ex As System.Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

    Public Overrides Function gf_Validate() As Boolean

    End Function

End Class
