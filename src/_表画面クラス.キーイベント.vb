' Extends DataGridView with public events that other code can subscribe to, one for each keyboard
' shortcut: Ctrl with Z, X, Y, P, F, G or an arrow key, the F1 and F3 to F7 function keys, and
' PageUp and PageDown. Each event has its own delegate type, which fixes the signature its
' handlers must have.
Partial Public Class _表画面クラス
    Inherits DataGridView
    '------------------------------------------------------------------------------------------------------------------------------------
    '                                     部品関連ファンクション
    '------------------------------------------------------------------------------------------------------------------------------------
    'ボタンイベント発生関数
    Public Event ボタンイベント_CTRL_Zボタン As ボタンイベント_CTRL_ZボタンEventHandler
    ''' <summary>
    ''' Subscribers attach with AddHandler, or through a WithEvents field and a Handles clause.
    ''' </summary>
    Public Event ボタンイベント_CTRL_Xボタン As ボタンイベント_CTRL_XボタンEventHandler
    Public Event ボタンイベント_CTRL_Yボタン As ボタンイベント_CTRL_YボタンEventHandler
    Public Event ボタンイベント_CTRL_Pボタン As ボタンイベント_CTRL_PボタンEventHandler
    Public Event ボタンイベント_CTRL_Fボタン As ボタンイベント_CTRL_FボタンEventHandler
    Public Event ボタンイベント_CTRL_Gボタン As ボタンイベント_CTRL_GボタンEventHandler
    ''' <summary>
    ''' The function-key events are declared out of numeric order, which has no effect on how they
    ''' are raised or handled.
    ''' </summary>
    Public Event ボタンイベント_F6ボタン As ボタンイベント_F6ボタンEventHandler
    Public Event ボタンイベント_F5ボタン As ボタンイベント_F5ボタンEventHandler
    Public Event ボタンイベント_F7ボタン As ボタンイベント_F7ボタンEventHandler
    Public Event ボタンイベント_F1ボタン As ボタンイベント_F1ボタンEventHandler
    Public Event ボタンイベント_F3ボタン As ボタンイベント_F3ボタンEventHandler
    Public Event ボタンイベント_F4ボタン As ボタンイベント_F4ボタンEventHandler
    Public Event ボタンイベント_PageUpボタン As ボタンイベント_PageUpボタンEventHandler
    Public Event ボタンイベント_PageDownボタン As ボタンイベント_PageDownボタンEventHandler
    ''' <summary>
    ''' The arrow keys appear only as Ctrl combinations, while PageUp and PageDown appear only
    ''' without Ctrl.
    ''' </summary>
    Public Event ボタンイベント_CTRL_Downボタン As ボタンイベント_CTRL_DownボタンEventHandler
    Public Event ボタンイベント_CTRL_UPボタン As ボタンイベント_CTRL_UPボタンEventHandler
    Public Event ボタンイベント_CTRL_RIGHTボタン As ボタンイベント_CTRL_RIGHTボタンEventHandler
    Public Event ボタンイベント_CTRL_LEFTボタン As ボタンイベント_CTRL_LEFTボタンEventHandler

End Class
