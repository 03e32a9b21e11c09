Imports DralaNorWizard
Imports System.Resources
Imports System.Reflection

''' <summary>
''' Shows errors in message boxes whose title is the product name and version.
''' </summary>
Public Class clsError

    ''' <summary>
    ''' Always shows the full exception text, including the stack trace.
    ''' </summary>
    Public Sub gf_ErrorHandler(ByVal inExeption As Exception, Optional ByVal bDisplayMessage As Boolean = False)
        '*****************************************************************************
        ' Input Parameter:
        'inException : Exception that have been thrown.
        '******************************************************************************
        MessageBox.Show(inExeption.ToString, Application.ProductName & " " & Application.ProductVersion, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    ''' <summary>
    ''' When strErrorMsg is False, errorKey is shown as literal text. When it is True, errorKey is
    ''' looked up in the errorMessage resources.
    ''' </summary>
    Public Function gf_ErrorHandler(ByVal errorKey As String, ByVal msgboxButton As System.Windows.Forms.MessageBoxButtons, ByVal msgBoxIncon As System.Windows.Forms.MessageBoxIcon, Optional ByVal strErrorMsg As Boolean = True) As DialogResult
        '*****************************************************************************
        'Inputs
        'errorKey : key of the errormessage
        '*****************************************************************************
        If Not strErrorMsg Then
            Return MessageBox.Show(errorKey, Application.ProductName & " " & Application.ProductVersion, msgboxButton, msgBoxIncon)
        Else
            Return MessageBox.Show(resourcesError.GetString(errorKey), Application.ProductName & " " & Application.ProductVersion, msgboxButton, msgBoxIncon)
        End If
    End Function

    Public Class resourcesError

        Private Shared gResourcesManager As ResourceManager

        Public Shared Sub InitializeResources()
            '****************************************************
            ' Desc
            'The gResourcesManger declared to call the error message file
            'For example, when we call "GetString("NoMenuPermission") from this class
            'Then it will check the key "NoMenuPermission" in the
            'errorMessage resource file and return its value.
            '*****************************************************
            Dim myAssembly As Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
            ' The base name must match the embedded resource name, otherwise every lookup returns
            ' the placeholder.
            gResourcesManager = New ResourceManager("FinDefTax.errorMessage", myAssembly)
            gResourcesManager.IgnoreCase = True
        End Sub

        ''' <summary>
        ''' A missing key, an empty value or resources not yet initialized all return "[?:key]"
        ''' instead of throwing. In VB an empty string equals Nothing, so an empty value counts as
        ''' missing.
        ''' </summary>
        Public Shared Function GetString(ByVal key As String) As String
            'Return resources
            Try
                Dim s As String
                s = gResourcesManager.GetString(key)
                If s = Nothing Then
                    Throw New Exception
                Else
                    Return s
                End If
            Catch
                Return String.Format("[?:{0}]", key)
            End Try
        End Function
    End Class
End Class
