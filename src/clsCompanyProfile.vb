' Edits the single company profile record behind the M_CompanyProfile form: it fills the
' transaction-type dropdown, loads the current company's row into the controls, validates required
' fields and divisor pairs, and saves through an insert or update stored procedure chosen by
' whether a company ID is present. All database access goes through clsConnection, and every
' failure is routed to gclsError instead of propagating. The initialize overload must run before
' retrieval can select a transaction type, because the combo needs its data source before
' SelectedValue can match a row. Saving also updates the shared gTransactionYearType, and deleting
' restarts the whole application.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Public Class clsCompanyProfile
    Inherits clsData
    ''' <summary>
    ''' The parameterless base overrides have empty bodies; the overloads below that take the form
    ''' do the work.
    ''' </summary>
    Public Overrides Function gf_IntializeForm() As Boolean

    End Function
    Public Overrides Function gf_DeleteRecord() As Boolean

    End Function

    Public Overrides Function gf_RetrieveRecord() As DataSet

    End Function

    Public Overrides Function gf_SaveRecord() As Boolean

    End Function


    ''' <summary>
    ''' Binds the transaction-type combo first, then loads the company identified by the global
    ''' gCompanyID into the form.
    ''' </summary>
    Public Overloads Function gf_IntializeForm(ByRef inForm As M_CompanyProfile) As Boolean

        Dim sSql As String
        Dim Ds As DataSet

        Try

            ' Rows are read with SELECT *, so the display and value columns below are picked by
            ' position: column 1 is the value and column 2 is the text. Reordering the table's
            ' columns changes what the combo shows and stores.
            sSql = "Select * From M_SystemParameter WHERE ParameterType='TRANSTYPE'"
            Ds = clsConnection.gf_ExecuteDataset(sSql)

            With inForm.cmbTransType
                ' Limits the combo to list items, so SelectedValue can only be one of the bound
                ' parameter values.
                .DropDownStyle = FMergeControl.FMerge_ComboBoxThm.DropDwonStyle.DropDownList
                .DataSource = Ds.Tables(0)
                .DisplayMember = Ds.Tables(0).Columns(2).ToString
                .ValueMember = Ds.Tables(0).Columns(1).ToString
            End With

            ' Must follow the binding above, because retrieval sets cmbTransType.SelectedValue and
            ' a value only selects an item once the combo has its data source.
            gf_RetrieveRecord(inForm, gCompanyID)

            ' New is turned off on this screen; an empty company ID on save is what makes it
            ' insert instead.
            inForm.NewToolStripButton.Enabled = False

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)

        End Try

    End Function

    ''' <summary>
    ''' Deletes the company through the stored procedure, then restarts the application.
    ''' Application.Restart closes this instance and starts a fresh one, so no form or global state
    ''' for the deleted company carries on.
    ''' </summary>
    Public Overloads Function gf_DeleteRecord(ByRef sCompanyId As String)

        Dim pCompanyId As SqlClient.SqlParameter
        Dim sSql As String

        Try

            pCompanyId = New SqlClient.SqlParameter("@CompanyID", SqlDbType.NVarChar, 100)

            sSql = "Finproc_M_CompanyProfileDelete"

            pCompanyId.Value = sCompanyId

            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSql, pCompanyId)

            Application.Restart()

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)

        End Try

    End Function


    ''' <summary>
    ''' An empty sCompanyId means insert, and any other value means update of that ID. Every form
    ''' field is copied into a typed parameter and sent in one stored procedure call.
    ''' </summary>
    Public Overloads Function gf_SaveRecord(ByRef inForm As M_CompanyProfile, ByRef sCompanyId As String) As Boolean
        Dim pCompanyId As SqlClient.SqlParameter
        Dim pCurrentYear As SqlClient.SqlParameter
        Dim pCompanyNo As SqlClient.SqlParameter
        Dim pCompanyName As SqlClient.SqlParameter
        Dim pFinancialController As SqlClient.SqlParameter
        Dim pAccountantInCharge As SqlClient.SqlParameter
        Dim pAccountsExecutive As SqlClient.SqlParameter
        Dim pAddress1 As SqlClient.SqlParameter
        Dim pAddress2 As SqlClient.SqlParameter
        Dim pAddress3 As SqlClient.SqlParameter
        Dim pTelephoneNo As SqlClient.SqlParameter
        Dim pFaxNo As SqlClient.SqlParameter
        Dim pTransId As SqlClient.SqlParameter
        Dim pQANDNONQDataLock As SqlClient.SqlParameter
        Dim pNDETDDataLock As SqlClient.SqlParameter
        Dim pDITDDataLock As SqlClient.SqlParameter
        Dim pDEUGDataLock As SqlClient.SqlParameter
        Dim pNBIDataLock As SqlClient.SqlParameter
        Dim pIAADataLock As SqlClient.SqlParameter
        Dim pRADataLock As SqlClient.SqlParameter
        Dim pITADataLock As SqlClient.SqlParameter
        Dim pCADDataLock As SqlClient.SqlParameter
        Dim pCASDataLock As SqlClient.SqlParameter
        Dim pUOCADataLock As SqlClient.SqlParameter
        Dim pFLCDataLock As SqlClient.SqlParameter
        Dim pBLDataLock As SqlClient.SqlParameter
        Dim pCTLADataLock As SqlClient.SqlParameter
        Dim pSec108DataLock As SqlClient.SqlParameter
        Dim pIEQDataLock As SqlClient.SqlParameter
        Dim pDTANR As SqlClient.SqlParameter
        Dim pYear As SqlClient.SqlParameter

        Dim pCompanyIdRet As SqlClient.SqlParameter

        Dim pCAValue1 As SqlClient.SqlParameter
        Dim pCAValue2 As SqlClient.SqlParameter

        Dim pDepValue1 As SqlClient.SqlParameter
        Dim pDepValue2 As SqlClient.SqlParameter

        Dim pDepAsset As SqlClient.SqlParameter
        Dim pDepDisposal As SqlClient.SqlParameter

        Dim pAuditFile As SqlClient.SqlParameter
        Dim pShowQly As SqlClient.SqlParameter
        Dim pAllDetail As SqlClient.SqlParameter


        Dim sSql As String

        Try
            pCompanyId = New SqlClient.SqlParameter("@CompanyID", SqlDbType.NVarChar, 100)
            pCurrentYear = New SqlClient.SqlParameter("@CurrentYear", SqlDbType.NVarChar, 20)
            pCompanyNo = New SqlClient.SqlParameter("@CompanyNo", SqlDbType.NVarChar, 100)
            pCompanyName = New SqlClient.SqlParameter("@CompanyName", SqlDbType.NVarChar, 100)
            pFinancialController = New SqlClient.SqlParameter("@FinancialController", SqlDbType.NVarChar, 100)
            pAccountantInCharge = New SqlClient.SqlParameter("@AccountantInCharge", SqlDbType.NVarChar, 100)
            pAccountsExecutive = New SqlClient.SqlParameter("@AccountsExecutive", SqlDbType.NVarChar, 100)
            pAddress1 = New SqlClient.SqlParameter("@Address1", SqlDbType.NVarChar, 100)
            pAddress2 = New SqlClient.SqlParameter("@Address2", SqlDbType.NVarChar, 100)
            pAddress3 = New SqlClient.SqlParameter("@Address3", SqlDbType.NVarChar, 100)
            pTelephoneNo = New SqlClient.SqlParameter("@TelephoneNo", SqlDbType.NVarChar, 20)
            pFaxNo = New SqlClient.SqlParameter("@FaxNo ", SqlDbType.NVarChar, 20)
            pTransId = New SqlClient.SqlParameter("@ParameterID", SqlDbType.NVarChar, 20)

            pQANDNONQDataLock = New SqlClient.SqlParameter("@QANDNONQDataLock ", SqlDbType.Bit)
            pNDETDDataLock = New SqlClient.SqlParameter("@NDETDDataLock ", SqlDbType.Bit)
            pDITDDataLock = New SqlClient.SqlParameter("@DITDDataLock ", SqlDbType.Bit)
            pDEUGDataLock = New SqlClient.SqlParameter("@DEUGDataLock ", SqlDbType.Bit)
            pNBIDataLock = New SqlClient.SqlParameter("@NBIDataLock ", SqlDbType.Bit)
            pIAADataLock = New SqlClient.SqlParameter("@IAADataLock ", SqlDbType.Bit)
            pRADataLock = New SqlClient.SqlParameter("@RADataLock ", SqlDbType.Bit)
            pITADataLock = New SqlClient.SqlParameter("@ITADataLock ", SqlDbType.Bit)
            pCADDataLock = New SqlClient.SqlParameter("@CADDataLock ", SqlDbType.Bit)
            pCASDataLock = New SqlClient.SqlParameter("@CASDataLock ", SqlDbType.Bit)
            pUOCADataLock = New SqlClient.SqlParameter("@UOCADataLock ", SqlDbType.Bit)
            pFLCDataLock = New SqlClient.SqlParameter("@FLCDataLock ", SqlDbType.Bit)
            pBLDataLock = New SqlClient.SqlParameter("@BLDataLock ", SqlDbType.Bit)
            pCTLADataLock = New SqlClient.SqlParameter("@CTLADataLock ", SqlDbType.Bit)
            pSec108DataLock = New SqlClient.SqlParameter("@Sec108DataLock ", SqlDbType.Bit)
            pIEQDataLock = New SqlClient.SqlParameter("@IEQDataLock ", SqlDbType.Bit)
            pDTANR = New SqlClient.SqlParameter("@DTANRDataLock ", SqlDbType.Bit)
            pYear = New SqlClient.SqlParameter("@YearDataLock ", SqlDbType.Bit)

            ' Output parameter that only the insert path passes to the procedure.
            pCompanyIdRet = New SqlClient.SqlParameter("@CompanyIDRet", SqlDbType.NVarChar, 50)

            pCAValue1 = New SqlClient.SqlParameter("@CAValue1", SqlDbType.Int)
            pCAValue2 = New SqlClient.SqlParameter("@CAValue2", SqlDbType.Int)

            pDepValue1 = New SqlClient.SqlParameter("@DepValue1", SqlDbType.Int)
            pDepValue2 = New SqlClient.SqlParameter("@DepValue2", SqlDbType.Int)
            pDepAsset = New SqlClient.SqlParameter("@DepAsset", SqlDbType.Bit)
            pDepDisposal = New SqlClient.SqlParameter("@DepDisposal", SqlDbType.Bit)

            pAuditFile = New SqlClient.SqlParameter("@AuditFile", SqlDbType.NVarChar, 50)
            pShowQly = New SqlClient.SqlParameter("@ShowQly", SqlDbType.Bit)
            pAllDetail = New SqlClient.SqlParameter("@ShowCADetails", SqlDbType.Bit)


            ' Insert path: the company ID input is sent as an empty string, and the output
            ' parameter is switched to Output so the procedure can hand back the ID it assigns.
            If sCompanyId = "" Then
                sSql = "Finproc_M_CompanyProfileInsert"
                pCompanyIdRet.Direction = ParameterDirection.Output

                pCompanyId.Value = ""
            Else
                sSql = "Finproc_M_CompanyProfileUpdate"
                pCompanyId.Value = sCompanyId
            End If



            pCurrentYear.Value = inForm.txtCurrentYear.Text
            pCompanyNo.Value = inForm.txtCompanyNo.Text
            pCompanyName.Value = inForm.txtCompanyName.Text
            pFinancialController.Value = inForm.txtFinancialController.Text
            pAccountantInCharge.Value = inForm.txtAccountInCharge.Text
            pAccountsExecutive.Value = inForm.txtAccountExecutive.Text
            pAddress1.Value = inForm.txtAddress1.Text
            pAddress2.Value = ""
            pAddress3.Value = ""
            pTelephoneNo.Value = inForm.mskTelephone.Text
            pFaxNo.Value = inForm.mskFaxNo.Text
            ' SelectedValue is the combo's ValueMember column from M_SystemParameter, as bound in
            ' gf_IntializeForm.
            pTransId.Value = inForm.cmbTransType.SelectedValue

            ' The shared transaction year type is set before the procedure runs, so it already
            ' holds the new choice if the save later throws.
            gTransactionYearType = inForm.cmbTransType.SelectedValue

            pQANDNONQDataLock.Value = inForm.chkQANDNONQ.Checked
            pNDETDDataLock.Value = inForm.chkNDETD.Checked
            pDITDDataLock.Value = inForm.chkDITD.Checked
            pDEUGDataLock.Value = inForm.chkDEUG.Checked
            pNBIDataLock.Value = inForm.chkNBID.Checked
            pIAADataLock.Value = inForm.chkIAA.Checked
            pRADataLock.Value = inForm.chkRA.Checked
            pITADataLock.Value = inForm.chkITA.Checked
            pCADDataLock.Value = inForm.chkCAD.Checked
            pCASDataLock.Value = inForm.chkCAS.Checked
            pUOCADataLock.Value = inForm.chkUOCA.Checked
            pFLCDataLock.Value = inForm.chkFLC.Checked
            pBLDataLock.Value = inForm.chkBL.Checked
            pCTLADataLock.Value = inForm.chkCTLA.Checked
            pSec108DataLock.Value = inForm.chkSec108.Checked
            pIEQDataLock.Value = inForm.chkIEQ.Checked
            pDTANR.Value = inForm.chkDTANR.Checked
            pYear.Value = inForm.chkYear.Checked

            ' The numeric controls' Text strings are placed in Int parameters, and the conversion
            ' happens when the command runs. An empty or non-numeric Text fails there and ends in
            ' the error handler; gf_Validate's numeric checks fail on the same input first.
            pCAValue1.Value = inForm.numCAValue1.Text
            pCAValue2.Value = inForm.numCAValue2.Text

            pDepValue1.Value = inForm.numDepValue1.Text
            pDepValue2.Value = inForm.numDepValue2.Text
            pDepAsset.Value = inForm.ChkDepAsset.Checked
            pDepDisposal.Value = inForm.ChkDepDisposal.Checked

            pAuditFile.Value = inForm.txtAuditFile.Text

            pShowQly.Value = inForm.ChkAllQualifying.Checked
            pAllDetail.Value = inForm.ChkAllCADetail.Checked

            ' On update the IIf puts Nothing in the output parameter's place in the argument list.
            ' Each argument is matched to the procedure by parameter name, not by position.
            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSql, pCompanyId, pCurrentYear, pTransId, pCompanyNo,
                                                    pCompanyName, pFinancialController, pAccountantInCharge, pAccountsExecutive,
                                                    pAddress1, pAddress2, pAddress3, pTelephoneNo, pFaxNo,
                                                    pQANDNONQDataLock, pNDETDDataLock, pDITDDataLock, pDEUGDataLock, pNBIDataLock,
                                                    pIAADataLock, pRADataLock, pITADataLock, pCADDataLock, pCASDataLock,
                                                    pUOCADataLock, pFLCDataLock, pBLDataLock, pCTLADataLock, pSec108DataLock, pIEQDataLock, pDTANR, pYear, _
                                                    IIf(sCompanyId = "", pCompanyIdRet, Nothing),
                                                    pCAValue1, pCAValue2, pDepValue1, pDepValue2,
                                                    pDepAsset, pDepDisposal, pAuditFile, pShowQly, pAllDetail)


        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)

        End Try


    End Function


    ''' <summary>
    ''' Fills the form from the M_CompanyProfile row for sCompanyId. If there is no row, the
    ''' controls are left as they were.
    ''' </summary>
    Public Overloads Function gf_RetrieveRecord(ByRef inForm As M_CompanyProfile, ByRef sCompanyId As String) As Boolean

        Dim sSql As String
        Dim Ds As DataSet
        Dim DR As DataRow

        Try

            ' Each single quote in the ID is doubled so the value stays inside the SQL string
            ' literal; for example, O'Neil becomes O''Neil.
            sSql = "SELECT * FROM M_CompanyProfile WHERE CompanyID= '" & Replace(sCompanyId, "'", "''") & "' "

            Ds = clsConnection.gf_ExecuteDataset(sSql)

            With Ds.Tables(0)

                If .Rows.Count > 0 Then

                    DR = .Rows(0)
                    ' These columns are assigned directly, so a DBNull in any of them throws.
                    ' Control then jumps to the handler and the form is left partly filled.
                    inForm.txtCurrentYear.Text = DR!CurrentYear
                    inForm.txtCompanyNo.Text = DR!CompanyNo
                    inForm.txtCompanyName.Text = DR!CompanyName
                    inForm.cmbTransType.SelectedValue = DR!ParameterID
                    inForm.txtFinancialController.Text = DR!FinancialController
                    inForm.txtAccountInCharge.Text = DR!AccountantInCharge
                    inForm.txtAccountExecutive.Text = DR!AccountsExecutive
                    inForm.txtAddress1.Text = DR!Address1
                    inForm.mskTelephone.Text = DR!TelephoneNo
                    inForm.mskFaxNo.Text = DR!FaxNo
                    inForm.chkQANDNONQ.Checked = DR!QANDNONQDataLock
                    inForm.chkNDETD.Checked = DR!NDETDDataLock
                    inForm.chkDITD.Checked = DR!DITDDataLock
                    inForm.chkDEUG.Checked = DR!DEUGDataLock
                    inForm.chkNBID.Checked = DR!NBIDataLock
                    inForm.chkIAA.Checked = DR!IAADataLock
                    inForm.chkRA.Checked = DR!RADataLock
                    inForm.chkITA.Checked = DR!ITADataLock
                    inForm.chkCAD.Checked = DR!CADDataLock
                    inForm.chkCAS.Checked = DR!CASDataLock
                    inForm.chkUOCA.Checked = DR!UOCADataLock
                    inForm.chkFLC.Checked = DR!FLCDataLock
                    inForm.chkBL.Checked = DR!BLDataLock
                    inForm.chkCTLA.Checked = DR!CTLADataLock
                    inForm.chkSec108.Checked = DR!Sec108DataLock
                    inForm.chkIEQ.Checked = DR!IEQDataLock
                    inForm.chkDTANR.Checked = DR!DTANRDataLock
                    inForm.chkYear.Checked = DR!YearDataLock

                    ' ToString turns a DBNull into an empty string, so these columns may be null
                    ' without raising an error.
                    inForm.txtAuditFile.Text = DR!AuditFile.ToString

                    inForm.numCAValue1.Text = DR!CAValue1.ToString
                    inForm.numCAValue2.Text = DR!CAValue2.ToString
                    inForm.numDepValue1.Text = DR!DepValue1.ToString
                    inForm.numDepValue2.Text = DR!DepValue2.ToString
                    ' The bit columns from here on are checked with IsNull first. When one is
                    ' null, its checkbox keeps whatever state it already had.
                    If Not DR.IsNull("DepAsset") Then
                        inForm.ChkDepAsset.Checked = DR!DepAsset
                    End If
                    If Not DR.IsNull("DepDisposal") Then
                        inForm.ChkDepDisposal.Checked = DR!DepDisposal
                    End If

                    If Not DR.IsNull("ShowQly") Then
                        inForm.ChkAllQualifying.Checked = DR!ShowQly
                    End If

                    If Not DR.IsNull("ShowCADetails") Then inForm.ChkAllCADetail.Checked = DR!ShowCADetails

                    DR = Nothing

                End If
            End With
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)

        End Try

    End Function

    ''' <summary>
    ''' Empty base override; the overload that takes the form holds the real checks.
    ''' </summary>
    Public Overrides Function gf_Validate() As Boolean

    End Function

    ''' <summary>
    ''' Runs every check rather than stopping at the first failure, so each bad field gets its own
    ''' ErrorProvider message on mdiMain. The result is True only if no check failed.
    ''' </summary>
    Public Overloads Function gf_Validate(ByRef inForm As M_CompanyProfile) As Boolean

        Try

            gf_Validate = True

            ' The three text checks reject only an exactly empty string; a value made only of
            ' spaces passes.
            If inForm.txtCurrentYear.Text = "" Then
                mdiMain.ErrorProvider.SetError(inForm.txtCurrentYear, clsError.resourcesError.GetString("CompanyYear"))
                gf_Validate = False
            End If

            If inForm.txtCompanyName.Text = "" Then
                mdiMain.ErrorProvider.SetError(inForm.txtCompanyName, clsError.resourcesError.GetString("CompanyName"))
                gf_Validate = False
            End If

            If inForm.txtCompanyNo.Text = "" Then
                mdiMain.ErrorProvider.SetError(inForm.txtCompanyNo, clsError.resourcesError.GetString("CompanyNo"))
                gf_Validate = False
            End If

            ' With Option Strict Off, the Text values are converted to numbers for these
            ' comparisons, and And evaluates both sides. For example, CAValue1 "5" with CAValue2
            ' "0" flags numCAValue2 as a divide-by-zero. An empty or non-numeric Text throws
            ' instead, and the Catch returns False.
            If inForm.numCAValue1.Text > 0 And inForm.numCAValue2.Text = 0 Then
                mdiMain.ErrorProvider.SetError(inForm.numCAValue2, clsError.resourcesError.GetString("CompanyDivideZero"))
                gf_Validate = False
            End If

            ' Same rule for the depreciation pair: a positive first value needs a non-zero second
            ' value.
            If inForm.numDepValue1.Text > 0 And inForm.numDepValue2.Text = 0 Then
                mdiMain.ErrorProvider.SetError(inForm.numDepValue2, clsError.resourcesError.GetString("CompanyDivideZero"))
                gf_Validate = False
            End If


            Return gf_Validate

        Catch ex As Exception
            ' The handler is called with False here, unlike the other methods in this class, and
            ' validation is then reported as failed.
            gclsError.gf_ErrorHandler(ex, False)
            gf_Validate = False
        End Try


    End Function
End Class
