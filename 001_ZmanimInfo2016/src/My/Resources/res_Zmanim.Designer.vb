Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Class res_Zmanim
        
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
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Zmanim_Info_2016.res_Zmanim", GetType(res_Zmanim).Assembly)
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
        Public Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to שיטה אשכנזית.
        '''</summary>
        Public Shared ReadOnly Property Ashkenazi() As String
            Get
                Return ResourceManager.GetString("Ashkenazi", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Ash.
        '''</summary>
        Public Shared ReadOnly Property Ashkenazi_Short() As String
            Get
                Return ResourceManager.GetString("Ashkenazi_Short", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to ChabadMechonHalacha.
        '''</summary>
        Public Shared ReadOnly Property Chabad_Mechon_Halacha() As String
            Get
                Return ResourceManager.GetString("Chabad_Mechon_Halacha", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to UPDATE Tbls.*
        '''FROM Tbls
        '''WHERE Tbls.Location = Dt!ComboLocation THEN IF IsNull(Mvda_Id) 
        '''UPDATE Tbls
        '''INNER JOIN figDates ON Tbls.SunTime = figDates.cDate AND Tbls.Location = figDates.Location
        '''SET Tbls.SunDiff = [figDates].[cDate]-#12:00:00 PM# WHERE Tbls.SunTime=figDates.cDate AND Mvda_Id=1;.
        '''</summary>
        Public Shared ReadOnly Property DtRefTable() As String
            Get
                Return ResourceManager.GetString("DtRefTable", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Europe.
        '''</summary>
        Public Shared ReadOnly Property Europe() As String
            Get
                Return ResourceManager.GetString("Europe", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to HaKotel.
        '''</summary>
        Public Shared ReadOnly Property HaKotel() As String
            Get
                Return ResourceManager.GetString("HaKotel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Itim_Labina_David_Sofer.
        '''</summary>
        Public Shared ReadOnly Property Itim_Labina_David_Sofer() As String
            Get
                Return ResourceManager.GetString("Itim_Labina_David_Sofer", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Kise_Rachamim.
        '''</summary>
        Public Shared ReadOnly Property Kise_Rachamim() As String
            Get
                Return ResourceManager.GetString("Kise_Rachamim", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to [Levana].
        '''</summary>
        Public Shared ReadOnly Property Levana() As String
            Get
                Return ResourceManager.GetString("Levana", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to [Nedarim_Plus].
        '''</summary>
        Public Shared ReadOnly Property Nedarim_Plus() As String
            Get
                Return ResourceManager.GetString("Nedarim_Plus", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to [Netz_Ramat_Elchanan].
        '''</summary>
        Public Shared ReadOnly Property Netz_Ramat_Elchanan() As String
            Get
                Return ResourceManager.GetString("Netz_Ramat_Elchanan", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Nof_Ayalon.
        '''</summary>
        Public Shared ReadOnly Property Nof_Ayalon() As String
            Get
                Return ResourceManager.GetString("Nof_Ayalon", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to ספרדית.
        '''</summary>
        Public Shared ReadOnly Property Sefaradi() As String
            Get
                Return ResourceManager.GetString("Sefaradi", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Galmezo2020.
        '''</summary>
        Public Shared ReadOnly Property galmezo2020() As String
            Get
                Return ResourceManager.GetString("galmezo2020", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Temanim.
        '''</summary>
        Public Shared ReadOnly Property Temanim() As String
            Get
                Return ResourceManager.GetString("Temanim", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to [Tokatzinski].
        '''</summary>
        Public Shared ReadOnly Property Tokatzinski() As String
            Get
                Return ResourceManager.GetString("Tokatzinski", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public Shared ReadOnly Property הקובץ_המרכזי() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("הקובץ_המרכזי", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to 20.
        '''</summary>
        Public Shared ReadOnly Property מעשה_ניסים_1() As String
            Get
                Return ResourceManager.GetString("מעשה_ניסים_1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to 21.
        '''</summary>
        Public Shared ReadOnly Property מעשה_ניסים_10() As String
            Get
                Return ResourceManager.GetString("מעשה_ניסים_10", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to 22.
        '''</summary>
        Public Shared ReadOnly Property מעשה_ניסים_11() As String
            Get
                Return ResourceManager.GetString("מעשה_ניסים_11", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to 22.
        '''</summary>
        Public Shared ReadOnly Property מעשה_ניסים_12() As String
            Get
                Return ResourceManager.GetString("מעשה_ניסים_12", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to 19.
        '''</summary>
        Public Shared ReadOnly Property מעשה_ניסים_2() As String
            Get
                Return ResourceManager.GetString("מעשה_ניסים_2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to 19.
        '''</summary>
        Public Shared ReadOnly Property מעשה_ניסים_3() As String
            Get
                Return ResourceManager.GetString("מעשה_ניסים_3", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to 19.
        '''</summary>
        Public Shared ReadOnly Property מעשה_ניסים_4() As String
            Get
                Return ResourceManager.GetString("מעשה_ניסים_4", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to 20.
        '''</summary>
        Public Shared ReadOnly Property מעשה_ניסים_5() As String
            Get
                Return ResourceManager.GetString("מעשה_ניסים_5", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to 20.
        '''</summary>
        Public Shared ReadOnly Property מעשה_ניסים_6() As String
            Get
                Return ResourceManager.GetString("מעשה_ניסים_6", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to 20.
        '''</summary>
        Public Shared ReadOnly Property מעשה_ניסים_7() As String
            Get
                Return ResourceManager.GetString("מעשה_ניסים_7", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to 21.
        '''</summary>
        Public Shared ReadOnly Property מעשה_ניסים_8() As String
            Get
                Return ResourceManager.GetString("מעשה_ניסים_8", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to 21.
        '''</summary>
        Public Shared ReadOnly Property מעשה_ניסים_9() As String
            Get
                Return ResourceManager.GetString("מעשה_ניסים_9", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
