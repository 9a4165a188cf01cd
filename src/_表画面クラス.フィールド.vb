' Holds the key events, fonts, width ratios, dotted pen and arrow-key flag that this DataGridView
' subclass keeps as state.
Partial Public Class _表画面クラス
    Inherits System.Windows.Forms.DataGridView

    ''' <summary>
    ''' Each key or Ctrl+key combination gets its own event and delegate type.
    ''' </summary>
    Public Event ボタンイベント_ESCボタン As ボタンイベント_ESCボタンEventHandler
    Public Event ボタンイベント_DELETEボタン As ボタンイベント_DELETEボタンEventHandler
    Public Event ボタンイベント_CTRL_DELETEボタン As ボタンイベント_CTRL_DELETEボタンEventHandler
    Public Event ボタンイベント_INSERTボタン As ボタンイベント_INSERTボタンEventHandler
    Public Event ボタンイベント_CTRL_Aボタン As ボタンイベント_CTRL_AボタンEventHandler
    Public Event ボタンイベント_CTRL_Qボタン As ボタンイベント_CTRL_QボタンEventHandler
    Public Event ボタンイベント_CTRL_Vボタン As ボタンイベント_CTRL_VボタンEventHandler
    Public Event ボタンイベント_CTRL_Bボタン As ボタンイベント_CTRL_BボタンEventHandler
    Public Event ボタンイベント_CTRL_Dボタン As ボタンイベント_CTRL_DボタンEventHandler
    Public Event ボタンイベント_CTRL_Sボタン As ボタンイベント_CTRL_SボタンEventHandler

    Private 参安藤さん As 安藤里道クラス

    ''' <summary>
    ''' Font and Pen objects wrap GDI resources and implement IDisposable.
    ''' </summary>
    Private 表フォント文字 As Font
    Private 表フォント数値 As Font
    Private 表フォントタイトル As Font
    Private フォント_表ゴシック As Font
    Private フォント_表明朝 As Font
    Private フォント_表数字 As Font
    Private フォント_表太ゴシック As Font

    Private 基準幅 As Decimal
    Private 比率1 As Decimal
    Private 比率2 As Decimal
    Private 比率3 As Decimal

    Private 点線 As Pen

    ''' <summary>
    ''' Starts False as a field default until code sets it.
    ''' </summary>
    Private 矢印キー直後です As Boolean

End Class
