Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  ローカライズされた文字列などを検索するための、厳密に型指定されたリソース クラスです。
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "15.0.0.0"),  _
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("MituMori.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  厳密に型指定されたこのリソース クラスを使用して、すべての検索リソースに対し、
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
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _001ふせん0() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_001ふせん0", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _001ふせん1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_001ふせん1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _001ふせん2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_001ふせん2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _001ふせん3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_001ふせん3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _001ふせん4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_001ふせん4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _001ふせん5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_001ふせん5", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _001ふせん6() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_001ふせん6", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _001ふせん7() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_001ふせん7", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _001ふせん8() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_001ふせん8", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _002_中() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_002_中", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _002_代白() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_002_代白", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _002_合() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_002_合", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _002_子白() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_002_子白", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _002_小() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_002_小", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _002_小小() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_002_小小", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _002_改() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_002_改", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _002_文() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_002_文", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _002_注() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_002_注", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _002_直() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_002_直", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _002_税() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_002_税", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _002_空() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_002_空", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _002_細() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_002_細", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _002_般() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_002_般", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _004_PDF大() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_004_PDF大", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _004_コマンドふせん検索() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_004_コマンドふせん検索", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _004_コマンド予算値2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_004_コマンド予算値2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _004_コマンド予算欄() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_004_コマンド予算欄", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _004_コマンド再計算() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_004_コマンド再計算", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _004_コマンド再配置() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_004_コマンド再配置", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _004_コマンド削除() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_004_コマンド削除", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _004_コマンド掛率() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_004_コマンド掛率", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _004_コマンド更新() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_004_コマンド更新", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _004_コマンド頁追加() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_004_コマンド頁追加", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Icon 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _004アイコン0() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("_004アイコン0", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _004コマンドふせん検索() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_004コマンドふせん検索", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _004コマンド再配置() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_004コマンド再配置", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _004コマンド頁上() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_004コマンド頁上", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _004コマンド頁下() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_004コマンド頁下", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _004コマンド頁追加() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_004コマンド頁追加", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _004ファイル保存() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_004ファイル保存", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _004ファイル新規() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_004ファイル新規", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _004ファイル開く() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_004ファイル開く", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _004上ノード() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_004上ノード", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _004出力PDF() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_004出力PDF", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _004出力エクセル() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_004出力エクセル", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _004安藤戻る() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_004安藤戻る", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _004安藤進む() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_004安藤進む", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _004書式文字太字() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_004書式文字太字", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _004書式文字種() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_004書式文字種", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _004書式文字色() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_004書式文字色", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _004書式背景色() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_004書式背景色", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _004検索次() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_004検索次", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _004検索開始() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_004検索開始", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _005_グループ化() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_005_グループ化", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _005_グループ化解除() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_005_グループ化解除", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _005_タブなし() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_005_タブなし", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _005_タブ上0() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_005_タブ上0", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _005_タブ上1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_005_タブ上1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _005_タブ上2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_005_タブ上2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _005_タブ左0() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_005_タブ左0", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _005_タブ左1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_005_タブ左1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _005_タブ左2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_005_タブ左2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _005_タブ有り() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_005_タブ有り", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _005_印刷() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_005_印刷", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _005_結合() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_005_結合", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _005タブなし() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_005タブなし", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _005タブ上0() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_005タブ上0", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _005タブ左右無() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_005タブ左右無", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _006エクセル() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_006エクセル", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _006エクセル出力() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_006エクセル出力", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _006ツールバー() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_006ツールバー", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _006ライセンス() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_006ライセンス", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _006下位明細() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_006下位明細", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _006印刷() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_006印刷", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _006帳票() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_006帳票", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _006文字() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_006文字", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _006新規作成() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_006新規作成", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _007migi() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_007migi", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _007sita() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_007sita", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _007カラフル() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_007カラフル", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _007保存() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_007保存", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _007表紙2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_007表紙2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _007表紙3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_007表紙3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _007表紙4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_007表紙4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _007開く() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_007開く", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _008再配置() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_008再配置", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _009書式1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_009書式1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _009書式2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_009書式2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _009書式3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_009書式3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _009書式4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_009書式4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _2011工事写真大() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_2011工事写真大", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _2011工事写真小() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_2011工事写真小", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _2011工程大() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_2011工程大", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _2011工程小() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_2011工程小", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _2011説明書() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_2011説明書", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property _2011購入() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_2011購入", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property sample() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("sample", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property スプラッシュ() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("スプラッシュ", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
