Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("FinDefTax.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ActivateLogo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ActivateLogo", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property arrow_next_48_hot() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("arrow_next_48_hot", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property arrow_next_48_hot_1() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("arrow_next_48_hot_1", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property blank() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("blank", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DeactivateLogo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DeactivateLogo", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Finlogo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Finlogo", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property fotolia_126939() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fotolia_126939", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property fotolia_1269391() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fotolia_1269391", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property fotolia_1310430() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fotolia_1310430", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property fotolia_13104301() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fotolia_13104301", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property fotolia_1598064() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fotolia_1598064", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property fotolia_15980641() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fotolia_15980641", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property fotolia_1804836() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fotolia_1804836", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property fotolia_18048361() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fotolia_18048361", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property fotolia_1957311() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fotolia_1957311", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property fotolia_2229245() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fotolia_2229245", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property fotolia_22292451() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fotolia_22292451", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property fotolia_2268687() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fotolia_2268687", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property fotolia_22686871() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fotolia_22686871", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property fotolia_24779() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fotolia_24779", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property fotolia_2560617() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fotolia_2560617", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property fotolia_2590845() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fotolia_2590845", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property fotolia_25908451() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fotolia_25908451", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property fotolia_385542() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fotolia_385542", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property fotolia_3855421() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fotolia_3855421", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property hpoint_right() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("hpoint_right", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property j0400042() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("j0400042", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property j0400967() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("j0400967", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property j04009671() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("j04009671", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property j0401941() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("j0401941", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property j04019411() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("j04019411", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property j0403582() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("j0403582", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property j04035821() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("j04035821", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property j0403726() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("j0403726", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property j04037261() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("j04037261", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property j0406663() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("j0406663", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property j04066631() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("j04066631", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property j0406774() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("j0406774", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property j04067741() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("j04067741", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property j0409223() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("j0409223", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property j04092231() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("j04092231", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property j0409260() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("j0409260", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property j04092601() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("j04092601", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property j0422497() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("j0422497", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property j04224971() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("j04224971", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property M_AuditTeam() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("M_AuditTeam", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property M_AuditTeam_2() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("M_AuditTeam_2", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property M_CapitalAllowance() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("M_CapitalAllowance", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property M_CapitalAllowance_3() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("M_CapitalAllowance_3", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property M_CompanyProfile() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("M_CompanyProfile", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property M_CompanyProfile_4() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("M_CompanyProfile_4", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property M_ComputationDepreciation() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("M_ComputationDepreciation", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property M_FinanceLeaseCreditor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("M_FinanceLeaseCreditor", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property M_FinanceLeaseCreditor_5() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("M_FinanceLeaseCreditor_5", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property M_GroupAccess() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("M_GroupAccess", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property M_GroupAccess_6() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("M_GroupAccess_6", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property M_MainCategory() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("M_MainCategory", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property M_MainCategory_7() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("M_MainCategory_7", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property M_Period() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("M_Period", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property M_Period_8() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("M_Period_8", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property M_QualifyingAndNon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("M_QualifyingAndNon", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property M_QualifyingAndNon_9() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("M_QualifyingAndNon_9", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property M_ReportReferenceNo() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("M_ReportReferenceNo", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property M_SubCategory() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("M_SubCategory", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property M_SubCategory_10() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("M_SubCategory_10", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property M_TaxRate() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("M_TaxRate", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property M_TaxRate_11() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("M_TaxRate_11", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property M_Transfer() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("M_Transfer", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property M_user() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("M_user", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property M_user_12() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("M_user_12", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property M_UserGroup() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("M_UserGroup", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property M_UserGroup_13() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("M_UserGroup_13", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property M_UserUtility() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("M_UserUtility", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property minus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("minus", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property NewFinDefTaxLoginVer1_6_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("NewFinDefTaxLoginVer1_6_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property NewFinDefTaxLoginVer1_6_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("NewFinDefTaxLoginVer1_6_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property NewFinLogo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("NewFinLogo", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property NewFinLogoDeactivate() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("NewFinLogoDeactivate", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property plus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("plus", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Rpt_BalancingAllowanceCharges() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Rpt_BalancingAllowanceCharges", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Rpt_CapitalAllowance() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Rpt_CapitalAllowance", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Rpt_ChargeableIncome() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Rpt_ChargeableIncome", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Rpt_DeferredTaxationSum() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Rpt_DeferredTaxationSum", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Rpt_EquityMovement() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Rpt_EquityMovement", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Rpt_FinanceLeaseCreditor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Rpt_FinanceLeaseCreditor", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Rpt_QualifyingAndNon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Rpt_QualifyingAndNon", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Rpt_Schedule0() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Rpt_Schedule0", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Rpt_TaxationSummary() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Rpt_TaxationSummary", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property Rpt_TaxationSummary_14() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Rpt_TaxationSummary_14", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property sendcontactdetails() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sendcontactdetails", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property sign_percentage_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sign_percentage_16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property T_CapitalAllowanceDetail() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("T_CapitalAllowanceDetail", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property T_GenerateTemplate() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("T_GenerateTemplate", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property T_ImportQualifyingAndNon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("T_ImportQualifyingAndNon", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Test() As String
            Get
                Return ResourceManager.GetString("Test", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Trx_BalancingAllowanceCharges() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_BalancingAllowanceCharges", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property Trx_BalancingAllowanceCharges_15() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_BalancingAllowanceCharges_15", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Trx_BusinessLosses() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_BusinessLosses", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property Trx_BusinessLosses_16() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_BusinessLosses_16", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Trx_CapitalAllowanceDetail() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_CapitalAllowanceDetail", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property Trx_CapitalAllowanceDetail_17() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_CapitalAllowanceDetail_17", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Trx_CapitalAllowanceSum() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_CapitalAllowanceSum", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property Trx_CapitalAllowanceSum_18() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_CapitalAllowanceSum_18", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Trx_CurrentTaxLiabilities() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_CurrentTaxLiabilities", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property Trx_CurrentTaxLiabilities_19() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_CurrentTaxLiabilities_19", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Trx_DeferredIncome() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_DeferredIncome", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property Trx_DeferredIncome_20() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_DeferredIncome_20", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Trx_DeferredTaxLiabilities() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_DeferredTaxLiabilities", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property Trx_DeferredTaxLiabilities_21() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_DeferredTaxLiabilities_21", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Trx_DefferedTaxAssets() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_DefferedTaxAssets", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property Trx_DefferedTaxAssets_22() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_DefferedTaxAssets_22", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Trx_DoubleDeductNonTax() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_DoubleDeductNonTax", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property Trx_DoubleDeductNonTax_23() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_DoubleDeductNonTax_23", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Trx_EquityComponent() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_EquityComponent", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property Trx_EquityComponent_24() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_EquityComponent_24", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Trx_ExpendituresUnrealisedGain() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_ExpendituresUnrealisedGain", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property Trx_ExpendituresUnrealisedGain_25() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_ExpendituresUnrealisedGain_25", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Trx_GroupRelief() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_GroupRelief", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property Trx_GroupRelief_26() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_GroupRelief_26", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Trx_IndustrialAdjustmentAllowance() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_IndustrialAdjustmentAllowance", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property Trx_IndustrialAdjustmentAllowance_27() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_IndustrialAdjustmentAllowance_27", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Trx_IndustrialAdjustmentAllowance_Deductible() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_IndustrialAdjustmentAllowance_Deductible", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Trx_InvestmentTaxAllowance() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_InvestmentTaxAllowance", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property Trx_InvestmentTaxAllowance_28() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_InvestmentTaxAllowance_28", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Trx_InvestmentTaxAllowance_Deductible() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_InvestmentTaxAllowance_Deductible", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Trx_NonBusinessIncome() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_NonBusinessIncome", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property Trx_NonBusinessIncome_29() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_NonBusinessIncome_29", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Trx_NonDeductibleExpensesPD() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_NonDeductibleExpensesPD", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property Trx_NonDeductibleExpensesPD_30() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_NonDeductibleExpensesPD_30", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Trx_NonDeductibleExpensesTD() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_NonDeductibleExpensesTD", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property Trx_NonDeductibleExpensesTD_31() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_NonDeductibleExpensesTD_31", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Trx_PaymentRecoveryTax() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_PaymentRecoveryTax", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Trx_ProfitLossBeforeTax() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_ProfitLossBeforeTax", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property Trx_ProfitLossBeforeTax_32() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_ProfitLossBeforeTax_32", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Trx_ReinvestmentAllowance() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_ReinvestmentAllowance", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property Trx_ReinvestmentAllowance_33() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_ReinvestmentAllowance_33", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Trx_ReinvestmentAllowance_Deductible() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_ReinvestmentAllowance_Deductible", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Trx_RepaymentSettlement() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_RepaymentSettlement", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property Trx_RepaymentSettlement_34() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_RepaymentSettlement_34", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Trx_Sec108TaxCredit() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_Sec108TaxCredit", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property Trx_Sec108TaxCredit_35() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_Sec108TaxCredit_35", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Trx_TaxWrittenDown() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_TaxWrittenDown", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property Trx_TaxWrittenDown_36() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_TaxWrittenDown_36", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Trx_UnderOverProvision() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_UnderOverProvision", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Trx_UnderOverProvisionTaxation() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Trx_UnderOverProvisionTaxation", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property users3_preferences() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("users3_preferences", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property
    End Module
End Namespace
