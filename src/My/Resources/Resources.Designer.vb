Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  ローカライズされた文字列などを検索するための、厳密に型指定されたリソース クラスです。
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  このクラスで使用されているキャッシュされた ResourceManager インスタンスを返します。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("WindowsApplication1.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  すべてについて、現在のスレッドの CurrentUICulture プロパティをオーバーライドします
        '''  現在のスレッドの CurrentUICulture プロパティをオーバーライドします。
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
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _6stars() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_6stars", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property button01() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("button01", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property button02() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("button02", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property button03() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("button03", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property button04() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("button04", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property button05() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("button05", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property button06() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("button06", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property button07() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("button07", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property button08() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("button08", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property button09() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("button09", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property button10() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("button10", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property button101() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("button101", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property button102() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("button102", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property button103() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("button103", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property button104() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("button104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property button1041() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("button1041", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property button105() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("button105", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property button1051() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("button1051", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property button1052() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("button1052", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property button11() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("button11", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property button110() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("button110", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property button12() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("button12", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property button13() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("button13", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property c0() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c0", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property c05130() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c05130", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property c051301() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c051301", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property c051302() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c051302", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property Ｓ_netボタン() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Ｓ-netボタン", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property setsumei01() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("setsumei01", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property setsumei011() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("setsumei011", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property setsumei012() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("setsumei012", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property TOPオリジナルボードのボタン() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TOPオリジナルボードのボタン", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property TOPコミュニケーションカードのボタン() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TOPコミュニケーションカードのボタン", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
