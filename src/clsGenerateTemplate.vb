Imports System.Data.sqlclient
Imports System.IO

Public Class clsGenerateTemplate
    Inherits clsData


#Region "Public Function"

    Public Overrides Function gf_IntializeForm() As Boolean

    End Function

    Public Overrides Function gf_RetrieveRecord() As DataSet

    End Function

    Public Overrides Function gf_Validate() As Boolean

    End Function

    Public Overrides Function gf_SaveRecord() As Boolean

    End Function

    Public Overrides Function gf_DeleteRecord() As Boolean

    End Function

#End Region

#Region "Intialize Form"

    Public Overloads Function gf_IntializeForm(ByRef inform As T_GenerateTemplate) As Boolean

        gclsLogin.gf_Login(inform, "T_GenerateTemplate", gGroupId)

    End Function

#End Region

#Region "Export Template"
    Public Function ExportData(ByRef inForm As T_GenerateTemplate) As Boolean

        Dim sTarget As String = inForm.txtLocation.Text & "\" & inForm.txtFileName.Text & ".xls"
        Try

            If CheckFolderExists(inForm.txtLocation.Text) Then

                ' Maximum 5 with an increment of 2 shows the bar at 40% while the copy runs.
                inForm.ProgressBar.Maximum = 5
                inForm.ProgressBar.Increment(2)
                If inForm.rdbtnCAD.Checked = True Then
                    ' File.Copy does not overwrite, so an existing file with this name throws and
                    ' ends up in the catch below.
                    File.Copy(Application.StartupPath & "\Template\ImportCapitalAllowanceDetail.xls", inForm.txtLocation.Text & "\" & inForm.txtFileName.Text & ".xls")
                ElseIf inForm.rdbtnQ.Checked = True Then
                    File.Copy(Application.StartupPath & "\Template\ImportQualiAndNon.xls", inForm.txtLocation.Text & "\" & inForm.txtFileName.Text & ".xls")
                End If


                inForm.ProgressBar.Value = 0
                gclsError.gf_ErrorHandler("GenerateSuccess", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, True)
                Dim importproc As New System.Diagnostics.Process

                ' The target path is read from the form here, so closing the form before Start
                ' does not lose it.
                Dim importprocinfo As New ProcessStartInfo(inForm.txtLocation.Text & "\" & inForm.txtFileName.Text & ".xls")

                ' Shell execute lets the .xls open in its associated application instead of being
                ' run as a program.
                importprocinfo.UseShellExecute = True
                importprocinfo.WindowStyle = ProcessWindowStyle.Normal

                importproc.StartInfo = importprocinfo

                gf_CloseForm(inForm, Modified.Clean)

                importproc.Start()
                importproc.Dispose()
            End If

        Catch ex As Exception
            ' Only an existing target file shows the FileExist message; other errors show their own message.
            inForm.ProgressBar.Value = 0
            If TypeOf ex Is IOException AndAlso File.Exists(sTarget) Then
                gclsError.gf_ErrorHandler("FileExist", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, True)
            Else
                gclsError.gf_ErrorHandler(ex, True)
            End If

        End Try


    End Function

    ''' <summary>
    ''' Returns True when the folder already exists or was created. Returns False if the folder
    ''' could not be created.
    ''' </summary>
    Public Function CheckFolderExists(ByVal sDBPath As String)

        Dim bExist As Boolean

        'Check if the folder is created or not
        If Not Directory.Exists(sDBPath) Then
            'create the folder'
            Try
                Directory.CreateDirectory(sDBPath)
                ' Read access for Everyone is added only to newly created folders.
                AddDirectorySecurity(sDBPath, "Everyone", Security.AccessControl.FileSystemRights.Read, Security.AccessControl.AccessControlType.Allow)

                bExist = True
            Catch ex As Exception
                bExist = Directory.Exists(sDBPath)
                If Not bExist Then gclsError.gf_ErrorHandler(ex, True)
            End Try
        Else
            'no need to create folder, it has already been created'
            bExist = True
        End If

        Return bExist


    End Function
    Private Sub AddDirectorySecurity(ByVal FileName As String, ByVal Account As String, _
   ByVal Rights As System.Security.AccessControl.FileSystemRights, _
   ByVal ControlType As System.Security.AccessControl.AccessControlType)
        ' Folder access lists exist on Windows only; elsewhere GetAccessControl throws.
        If Environment.OSVersion.Platform <> PlatformID.Win32NT Then Exit Sub
        ' Create a new DirectoryInfo object.
        Dim dInfo As New IO.DirectoryInfo(FileName)
        ' Get a DirectorySecurity object that represents the current security settings.
        Dim dSecurity As System.Security.AccessControl.DirectorySecurity = dInfo.GetAccessControl()
        ' Add the FileSystemAccessRule to the security settings.
        dSecurity.AddAccessRule(New System.Security.AccessControl.FileSystemAccessRule(Account, Rights, ControlType))
        ' Set the new access settings.
        dInfo.SetAccessControl(dSecurity)

    End Sub

#End Region

End Class
