Imports System.Data.SqlClient
Imports FMergeControl.modGlobal
Imports FMergeUtilities


Module globalModule
    Public gclsConnection As clsConnection
    Public gclsError As clsError
    Public gCompanyID As String
    Public gCompanyName As String
    Public gCurrentYear As String
    Public gDepValue1 As Double
    Public gDepValue2 As Double
    Public gDepAsset As Boolean
    Public gDepDisposal As Boolean
    Public gAllQualifying As Boolean
    Public gAllCapitalAllow As Boolean
    Public gTransactionYearType As String

    Public gclsReport As FMergerReport.clsReportView
    Public gGroupId As String
    Public gLoginId As String
    Public gActivationKey As String
    Public gclsLogin As clsLogin
    Public gclsCloseButtonRemove As clsCloseButtonRemove
    Public gclsTheme As FMergeControl.clsLoadTheme

    Public gclsSecurity As FMergeSecurity.clsSecurity
    Public gclsExcel As FMergerReport.clsExcel
    Public gclsHistoricalAdjPeriod As clsHistoricalAdjPeriod
    Public gclsMasterDetails As ClsMasterDetails

    Public myServer As ServerInfo
    Public Connser As Integer = 1
    Public gUserKeyIn As String
    Public gUserPasswrdKeyIn As String
    Public Structure ServerInfo
        Public IsNetwork As Boolean
        Public ServerName As String
        Public UserId As String
        Public UserPassword As String
    End Structure

    '-----------------------------------------------------------
    ' FUNCTION: gf_ApplicationMain
    ' DESCRIPTION: Main procedure of the application. Called from sub main.
    '-----------------------------------------------------------
    Public Sub gf_ApplicationMain()
        Try
            clsError.resourcesError.InitializeResources()
            gclsConnection = New clsConnection
            gclsReport = New FMergerReport.clsReportView
            gclsError = New clsError
            gclsLogin = New clsLogin
            gclsHistoricalAdjPeriod = New clsHistoricalAdjPeriod
            gclsMasterDetails = New ClsMasterDetails
            gclsCloseButtonRemove = New clsCloseButtonRemove
            gclsTheme = New FMergeControl.clsLoadTheme
            gclsSecurity = New FMergeSecurity.clsSecurity
            gclsExcel = New FMergerReport.clsExcel
            gclsSecurity.myclsTheme = gclsTheme
            gclsTheme.LoadTheme()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub BackgroundProcessSaveXML()
        Dim _Animated As Animated = Nothing
        ' The notice pumps this thread's own messages until the caller ends it with Abort: under
        ' Mono a modal window here would disable the program's windows and stay on screen. Its
        ' window work runs in Finally blocks, which an Abort waits for: an Abort inside the X11
        ' calls breaks the program's windows. An Abort that waited for the Show still reaches
        ' the Dispose.
        Try
            Try
            Finally
                _Animated = New Animated()
                _Animated.Parent = Nothing
                _Animated.Show()
            End Try
            Do
                Try
                Finally
                    Application.DoEvents()
                End Try
                System.Threading.Thread.Sleep(50)
            Loop
        Finally
            If _Animated IsNot Nothing Then _Animated.Dispose()
        End Try
    End Sub

End Module
