' Declares the fields for this part of a partial Windows Forms form class. The fields are menu
' items, toolbar buttons, a panel and a toolbar progress bar. Each control is a Friend WithEvents
' field, so methods of the class can handle its events with Handles clauses. A few plain fields
' hold shared state. Option Strict and Option Explicit require explicit declarations and
' conversions, and Option Infer allows inferred local types.
Option Strict On
Option Explicit On
Option Infer On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class _MForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Follows the standard designer pattern, in which this container holds components that are
    ''' disposed together with the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents プログレくん As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 上書き保存催促の案内ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents B自動保存10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents B自動保存しない As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents B自動保存30 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents B自動保存60 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents セルの入力モードToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents タイプAToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents タイプBToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton11 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton10 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton13 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton14 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton15 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton16 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ボタン開く4詳細 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents 開くToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ボタン開く5履歴2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ボタン開く3大 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents 開くToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ボタン開く5履歴3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents えびす算のフォルダを開くToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator57 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator58 As System.Windows.Forms.ToolStripSeparator

    Private 安藤さん As 安藤里道クラス

    ''' <summary>
    ''' Because this field is declared WithEvents, assigning a new _単位フォーム instance moves any
    ''' Handles-clause handlers from the old instance to the new one.
    ''' </summary>
    Friend WithEvents プラ単位くん As _単位フォーム

    ''' <summary>
    ''' This is a public field rather than a property, so any code holding the form can overwrite it
    ''' without raising a notification.
    ''' </summary>
    Public ライトライン文字列 As String

    ''' <summary>
    ''' Reference fields start as Nothing, so a TestClass must be assigned before it is used.
    ''' </summary>
    Public 脳テスト As TestClass

    ''' <summary>
    ''' Like any Boolean field, this flag starts False when the form is constructed.
    ''' </summary>
    Private スプリット変更中 As Boolean

End Class
