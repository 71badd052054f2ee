Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0")> _
    Friend Class res_Fixed_Texts

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("NorraTro.res_Fixed_Texts", GetType(res_Fixed_Texts).Assembly)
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
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property ChabadDays() As String
            Get
                Return ResourceManager.GetString("ChabadDays", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Day_Description() As String
            Get
                Return ResourceManager.GetString("Day_Description", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Mishnayot_Num() As String
            Get
                Return ResourceManager.GetString("Mishnayot_Num", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Parashot_14_Kinds1() As String
            Get
                Return ResourceManager.GetString("Parashot_14_Kinds1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Parashot_Data1() As String
            Get
                Return ResourceManager.GetString("Parashot_Data1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Rambam_1_Pereq() As String
            Get
                Return ResourceManager.GetString("Rambam_1_Pereq", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Rambam_3_Pereq() As String
            Get
                Return ResourceManager.GetString("Rambam_3_Pereq", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Rambam_613() As String
            Get
                Return ResourceManager.GetString("Rambam_613", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Shas_Names() As String
            Get
                Return ResourceManager.GetString("Shas_Names", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TanyaMeuberet() As String
            Get
                Return ResourceManager.GetString("TanyaMeuberet", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TanyaPshuta() As String
            Get
                Return ResourceManager.GetString("TanyaPshuta", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Tokatzinski_data() As String
            Get
                Return ResourceManager.GetString("Tokatzinski_data", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property WorldPlc() As String
            Get
                Return ResourceManager.GetString("WorldPlc", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
