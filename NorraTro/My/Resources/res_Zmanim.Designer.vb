Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0")> _
    Friend Class res_Zmanim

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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("NorraTro.res_Zmanim", GetType(res_Zmanim).Assembly)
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

        Friend Shared ReadOnly Property Ashkenazi() As String
            Get
                Return ResourceManager.GetString("Ashkenazi", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Europe() As String
            Get
                Return ResourceManager.GetString("Europe", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property HaKotel() As String
            Get
                Return ResourceManager.GetString("HaKotel", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Kise_Rachamim() As String
            Get
                Return ResourceManager.GetString("Kise_Rachamim", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Levana() As String
            Get
                Return ResourceManager.GetString("Levana", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Sefaradi() As String
            Get
                Return ResourceManager.GetString("Sefaradi", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Tokatzinski() As String
            Get
                Return ResourceManager.GetString("Tokatzinski", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
