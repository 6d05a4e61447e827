Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("JK_Sprawdzarka_Stanow.Resources", GetType(Resources).Assembly)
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
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend ReadOnly Property DE_Cena() As String
            Get
                Return ResourceManager.GetString("DE_Cena", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property DE_Dostepne() As String
            Get
                Return ResourceManager.GetString("DE_Dostepne", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property DE_EAN() As String
            Get
                Return ResourceManager.GetString("DE_EAN", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property DE_Kod() As String
            Get
                Return ResourceManager.GetString("DE_Kod", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property DE_Magazyn() As String
            Get
                Return ResourceManager.GetString("DE_Magazyn", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property DE_Menu_A_Szukanie() As String
            Get
                Return ResourceManager.GetString("DE_Menu_A_Szukanie", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property DE_Menu_Haslo() As String
            Get
                Return ResourceManager.GetString("DE_Menu_Haslo", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property DE_Menu_Jezyk() As String
            Get
                Return ResourceManager.GetString("DE_Menu_Jezyk", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property DE_Menu_Szukaj() As String
            Get
                Return ResourceManager.GetString("DE_Menu_Szukaj", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property DE_Menu_Top() As String
            Get
                Return ResourceManager.GetString("DE_Menu_Top", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property DE_Menu_Zerowe() As String
            Get
                Return ResourceManager.GetString("DE_Menu_Zerowe", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property DE_Nazwa() As String
            Get
                Return ResourceManager.GetString("DE_Nazwa", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property DE_Pokaz() As String
            Get
                Return ResourceManager.GetString("DE_Pokaz", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property DE_Progres() As String
            Get
                Return ResourceManager.GetString("DE_Progres", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property LORNETKA16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LORNETKA16x16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property PL_Cena() As String
            Get
                Return ResourceManager.GetString("PL_Cena", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property PL_Dostepne() As String
            Get
                Return ResourceManager.GetString("PL_Dostepne", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property PL_Ean() As String
            Get
                Return ResourceManager.GetString("PL_Ean", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property PL_Kod() As String
            Get
                Return ResourceManager.GetString("PL_Kod", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property PL_Magazyn() As String
            Get
                Return ResourceManager.GetString("PL_Magazyn", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property PL_Menu_A_Szukanie() As String
            Get
                Return ResourceManager.GetString("PL_Menu_A_Szukanie", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property PL_Menu_Haslo() As String
            Get
                Return ResourceManager.GetString("PL_Menu_Haslo", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property PL_Menu_Jezyk() As String
            Get
                Return ResourceManager.GetString("PL_Menu_Jezyk", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property PL_Menu_Szukaj() As String
            Get
                Return ResourceManager.GetString("PL_Menu_Szukaj", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property PL_Menu_Top() As String
            Get
                Return ResourceManager.GetString("PL_Menu_Top", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property PL_Menu_Zerowe() As String
            Get
                Return ResourceManager.GetString("PL_Menu_Zerowe", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property PL_Nazwa() As String
            Get
                Return ResourceManager.GetString("PL_Nazwa", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property PL_Pokaz() As String
            Get
                Return ResourceManager.GetString("PL_Pokaz", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property PL_Progres() As String
            Get
                Return ResourceManager.GetString("PL_Progres", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property RU_Cena() As String
            Get
                Return ResourceManager.GetString("RU_Cena", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property RU_Dostepne() As String
            Get
                Return ResourceManager.GetString("RU_Dostepne", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property RU_EAN() As String
            Get
                Return ResourceManager.GetString("RU_EAN", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property RU_Kod() As String
            Get
                Return ResourceManager.GetString("RU_Kod", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property RU_Magazyn() As String
            Get
                Return ResourceManager.GetString("RU_Magazyn", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property RU_Menu_A_Szukanie() As String
            Get
                Return ResourceManager.GetString("RU_Menu_A_Szukanie", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property RU_Menu_Haslo() As String
            Get
                Return ResourceManager.GetString("RU_Menu_Haslo", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property RU_Menu_Jezyk() As String
            Get
                Return ResourceManager.GetString("RU_Menu_Jezyk", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property RU_Menu_Szukaj() As String
            Get
                Return ResourceManager.GetString("RU_Menu_Szukaj", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property RU_Menu_Top() As String
            Get
                Return ResourceManager.GetString("RU_Menu_Top", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property RU_Menu_Zerowe() As String
            Get
                Return ResourceManager.GetString("RU_Menu_Zerowe", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property RU_Nazwa() As String
            Get
                Return ResourceManager.GetString("RU_Nazwa", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property RU_Pokaz() As String
            Get
                Return ResourceManager.GetString("RU_Pokaz", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property RU_Progres() As String
            Get
                Return ResourceManager.GetString("RU_Progres", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property US_Cena() As String
            Get
                Return ResourceManager.GetString("US_Cena", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property US_Dostepne() As String
            Get
                Return ResourceManager.GetString("US_Dostepne", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property US_EAN() As String
            Get
                Return ResourceManager.GetString("US_EAN", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property US_Kod() As String
            Get
                Return ResourceManager.GetString("US_Kod", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property US_Magazyn() As String
            Get
                Return ResourceManager.GetString("US_Magazyn", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property US_Menu_A_Szukanie() As String
            Get
                Return ResourceManager.GetString("US_Menu_A_Szukanie", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property US_Menu_Haslo() As String
            Get
                Return ResourceManager.GetString("US_Menu_Haslo", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property US_Menu_Jezyk() As String
            Get
                Return ResourceManager.GetString("US_Menu_Jezyk", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property US_Menu_Szukaj() As String
            Get
                Return ResourceManager.GetString("US_Menu_Szukaj", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property US_Menu_Top() As String
            Get
                Return ResourceManager.GetString("US_Menu_Top", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property US_Menu_Zerowe() As String
            Get
                Return ResourceManager.GetString("US_Menu_Zerowe", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property US_Nazwa() As String
            Get
                Return ResourceManager.GetString("US_Nazwa", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property US_Pokaz() As String
            Get
                Return ResourceManager.GetString("US_Pokaz", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property US_Progres() As String
            Get
                Return ResourceManager.GetString("US_Progres", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
