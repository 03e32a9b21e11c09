Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Class errorMessage
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("FinDefTax.errorMessage", GetType(errorMessage).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property BlankFinancialYear() As String
            Get
                Return ResourceManager.GetString("BlankFinancialYear", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property BlankQuater() As String
            Get
                Return ResourceManager.GetString("BlankQuater", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CompanyExist() As String
            Get
                Return ResourceManager.GetString("CompanyExist", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ExitedAdjustedIncomeLosses() As String
            Get
                Return ResourceManager.GetString("ExitedAdjustedIncomeLosses", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ExportSuccess() As String
            Get
                Return ResourceManager.GetString("ExportSuccess", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ImportSuccess() As String
            Get
                Return ResourceManager.GetString("ImportSuccess", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property InvalidEndDate() As String
            Get
                Return ResourceManager.GetString("InvalidEndDate", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SelectFile() As String
            Get
                Return ResourceManager.GetString("SelectFile", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
