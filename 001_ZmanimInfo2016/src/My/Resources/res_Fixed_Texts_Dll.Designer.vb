Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class res_Fixed_Texts_Dll
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        Friend Sub New()
            MyBase.New()
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Zmanim_Info_2016.res_Fixed_Texts_Dll", GetType(res_Fixed_Texts_Dll).Assembly)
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
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property AmoodYomiBably() As String
            Get
                Return ResourceManager.GetString("AmoodYomiBably", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Day_Description() As String
            Get
                Return ResourceManager.GetString("Day_Description", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Dirshu_Daf_Yomi_Bahalcha() As String
            Get
                Return ResourceManager.GetString("Dirshu_Daf_Yomi_Bahalcha", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Halacha_Yomit1() As String
            Get
                Return ResourceManager.GetString("Halacha_Yomit1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Maquve() As String
            Get
                Return ResourceManager.GetString("Maquve", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Mishnayot_4192() As String
            Get
                Return ResourceManager.GetString("Mishnayot_4192", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Mishnayot_Num() As String
            Get
                Return ResourceManager.GetString("Mishnayot_Num", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Parashot_14_Kinds2() As String
            Get
                Return ResourceManager.GetString("Parashot_14_Kinds2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Parashot_Data1() As String
            Get
                Return ResourceManager.GetString("Parashot_Data1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Pirke_Avot() As String
            Get
                Return ResourceManager.GetString("Pirke_Avot", resourceCulture)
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
        
        Friend Shared ReadOnly Property RavDebelitski() As String
            Get
                Return ResourceManager.GetString("RavDebelitski", resourceCulture)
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
        
        Friend Shared ReadOnly Property Tokatzinski_data2() As String
            Get
                Return ResourceManager.GetString("Tokatzinski_data2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property WorldPlc() As String
            Get
                Return ResourceManager.GetString("WorldPlc", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property WorldPlc_2020() As String
            Get
                Return ResourceManager.GetString("WorldPlc_2020", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property יאהרצייטים() As String
            Get
                Return ResourceManager.GetString("יאהרצייטים", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
