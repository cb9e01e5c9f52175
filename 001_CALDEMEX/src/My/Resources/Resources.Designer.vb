Option Strict On
Option Explicit On

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"),  _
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("CALDEMEX.Resources", GetType(Resources).Assembly)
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
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property auction__2_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("auction (2)", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to  CREATE TABLE [dbo].[TBLTedarikci](
        '''	[ID] [int] IDENTITY(1,1) NOT NULL,
        '''	[Tedarikci_Ismi] [varchar](100) NULL,
        '''	[Tedarikci_Adresi1] [text] NULL,
        '''	[Tedarikci_Adresi2] [text] NULL,
        '''	[Tedarikci_Il] [varchar](20) NULL,
        '''	[Tedarikci_Ilce] [varchar](20) NULL,
        '''	[Tedarikci_Ulke] [varchar](20) NULL,
        '''	[Tedarikci_Kodu] [varchar](20) NULL,
        ''' 	[Tedarikci_Telefon1] [varchar](20) NULL,
        '''	[Tedarikci_Telefon2] [varchar](20) NULL,
        '''	[Tedarikci_Faks] [varchar](20) NULL,
        '''	[Tedarikci_Web] [varchar](100) NULL,
        '''	[Tedarikci_Mail] [varchar](100) NULL,
        '''	[Tedarikci_Hesap_No] [varchar](30) NULL,
        ''' [Tedarikci_Vergino] [varchar](20) NULL,
        '''	[Tedarikci_Vergidairesi] [varchar](50) NULL,
        ''' [BORCLU] [varchar](30) NULL,
        ''' [ALACAK] [varchar](30) NULL,
        ''' [Tedarikci_N [rest of string was truncated]&quot;;.
        '''</summary>
        Friend ReadOnly Property createtables() As String
            Get
                Return ResourceManager.GetString("createtables", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property cross() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cross", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property delivery_truck__2_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("delivery-truck (2)", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ears() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ears", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property efat() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("efat", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property envelope() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("envelope", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property info__2_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("info__2_", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property insert__2_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("insert (2)", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property minus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("minus", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property offline() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("offline", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property online() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("online", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tick() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("tick", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property transport__2_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("transport__2_", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property truck__2_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("truck__2_", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to IF COL_LENGTH('tblfirma','AMZ_BASTARIHI') IS NULL ALTER TABLE tblfirma ADD AMZ_BASTARIHI datetime
        '''IF COL_LENGTH('tblfirma','AMZ_BITTARIHI') IS NULL ALTER TABLE tblfirma ADD AMZ_BITTARIHI datetime
        '''IF COL_LENGTH('tblfirma','GEL_BASTARIHI') IS NULL ALTER TABLE tblfirma ADD GEL_BASTARIH [rest of string was truncated]&quot;;.
        '''</summary>
        Friend ReadOnly Property Updatedb() As String
            Get
                Return ResourceManager.GetString("Updatedb", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
