''' <summary>
''' A settings form for pasting clipboard table text, such as cells copied from a spreadsheet, into
''' a fixed read-only grid and mapping its columns to eight output fields, with a live preview of
''' the result. The constructor builds the grid and loads the saved values from the shared 参親父.ポプリ設定
''' object into the controls. コピペ実行 fills the grid, then 画面更新 and 画面更新_貼付イメージ refresh the controls
''' and the preview. Mouse-ups on the number and radio controls write the values back through 設定保存
''' and redraw the preview once a paste has happened. Settings hold zero-based column indexes, while
''' the controls show them one-based.
''' </summary>
Public Class オプション貼付設定フォームクラス
	Private 参親父 As 親父クラス
	''' <summary>
	''' Stays False until a paste succeeds; the preview reads grid cells for 貼付行数 rows, so it is
	''' skipped before any data exists.
	''' </summary>
	Private 貼付済 As Boolean = False
	Public Sub New(ByRef 引親父 As 親父クラス)
		InitializeComponent()
		参親父 = 引親父

		' The preview panel stays hidden until コピペ実行 has filled the grid.
		PN1.Visible = False
		画面更新_表テキスト_レイアウト()

		画面更新()

	End Sub

	''' <summary>
	''' Adds 1 to each stored zero-based index, so an unassigned index of -1 shows as 0.
	''' </summary>
	Public Sub 画面更新()
		N記号.Value = 参親父.ポプリ設定.オプション貼付_記号idx + 1
		N名称.Value = 参親父.ポプリ設定.オプション貼付_名称idx + 1
		N仕様.Value = 参親父.ポプリ設定.オプション貼付_仕様idx + 1
		N数量.Value = 参親父.ポプリ設定.オプション貼付_数量idx + 1
		N単位.Value = 参親父.ポプリ設定.オプション貼付_単位idx + 1
		N単価.Value = 参親父.ポプリ設定.オプション貼付_単価idx + 1
		N金額.Value = 参親父.ポプリ設定.オプション貼付_金額idx + 1
		N備考.Value = 参親父.ポプリ設定.オプション貼付_備考idx + 1
		N一行数.Value = 参親父.ポプリ設定.オプション貼付_貼付行数
		Select Case 参親父.ポプリ設定.オプション貼付_貼付フラグ
			Case 宣言.オプション貼付_行設定.上優先
				R上優先.Checked = True
			Case 宣言.オプション貼付_行設定.下優先
				R下優先.Checked = True
			Case 宣言.オプション貼付_行設定.行指定
				R行指定.Checked = True
		End Select
		' Clamps the stored row index itself, not just the display: with 貼付行数 3 and an index of 5,
		' the index becomes 2 and shows as 3.
		If 参親父.ポプリ設定.オプション貼付_貼付指定行idx > 参親父.ポプリ設定.オプション貼付_貼付行数 - 1 Then
			参親父.ポプリ設定.オプション貼付_貼付指定行idx = 参親父.ポプリ設定.オプション貼付_貼付行数 - 1
		End If
		N行指定.Value = 参親父.ポプリ設定.オプション貼付_貼付指定行idx + 1
	End Sub

	''' <summary>
	''' Builds 16 columns and 6 rows. Column 0 holds the row numbers 1 to 6, and columns 1 to 15 are
	''' headed "1列" to "15列". These sizes match the 6-row and 15-column limits in コピペ実行.
	''' </summary>
	Public Sub 画面更新_表テキスト_レイアウト()
		Dim DT1 As New DataGridViewCellStyle
		DT1.Font = 参親父.アプリ設定.フォント_画面_選択後文字
		DT1.Alignment = DataGridViewContentAlignment.BottomLeft
		DT1.WrapMode = DataGridViewTriState.True
		DGV.DefaultCellStyle = DT1

		Dim DT2 As New DataGridViewCellStyle
		DT2.Alignment = DataGridViewContentAlignment.MiddleCenter
		DT2.BackColor = Color.LightGray
		DT2.Font = 参親父.アプリ設定.フォント_画面_選択後タイトル
		Dim DT3 As New DataGridViewCellStyle
		DT3.Alignment = DataGridViewContentAlignment.MiddleCenter
		DT3.BackColor = Color.LightGray
		DT3.Font = 参親父.アプリ設定.フォント_画面_連番用

		DGV.RowTemplate.Height = 22

		DGV.AllowUserToAddRows = False
		DGV.AllowUserToDeleteRows = False
		DGV.AllowUserToOrderColumns = False
		DGV.AllowUserToResizeRows = False
		DGV.AllowUserToResizeColumns = False
		DGV.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
		DGV.ColumnHeadersHeight = 15
		DGV.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
		DGV.RowHeadersWidth = 15
		DGV.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
		DGV.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None

		DGV.RowHeadersVisible = False
		DGV.ColumnHeadersVisible = True
		DGV.ScrollBars = ScrollBars.Both
		For xj As Integer = 1 To 16 Step 1
			Dim 列 As New DataGridViewColumn
			Dim セル As New DataGridViewTextBoxCell
			列.CellTemplate = セル
			DGV.Columns.Add(列)
		Next

		DGV.ColumnHeadersDefaultCellStyle = DT2
		DGV.Columns(0).Visible = True
		DGV.Columns(0).DefaultCellStyle = DT3
		For xj As Integer = 0 To 15 Step 1
			DGV.Columns(xj).HeaderCell.Style = DT3
			DGV.Columns(xj).Visible = True
			DGV.Columns(xj).Width = 80
			If xj <> 0 Then
				DGV.Columns(xj).HeaderText = xj & "列"
			End If
			DGV.Columns(xj).ReadOnly = True
		Next

		For xj As Integer = 0 To 5 Step 1
			DGV.Rows.Add()
			DGV.Rows(xj).Cells(0).Value = xj + 1
		Next

		DGV.ClearSelection()
		' The red cell at data column 1, row 1 is the paste target named in the prompt messages.
		DGV(1, 0).Style.BackColor = Color.Red

	End Sub

	''' <summary>
	''' Clears the data cells, then parses the clipboard into rows of cells. It rejects empty input,
	''' more than 6 rows, or more than 15 columns, and otherwise writes the cells into the grid.
	''' </summary>
	Public Sub コピペ実行()
		Debug.Print("コピペ実行" & 0)

		' The grid is cleared first, so an empty or rejected clipboard leaves no stale data
		' behind.
		For yi As Integer = 0 To DGV.RowCount - 1 Step 1
			For xi As Integer = 1 To DGV.ColumnCount - 1 Step 1
				DGV(xi, yi).Value = ""
			Next
		Next

		Dim CLIP As String
		CLIP = Clipboard.GetText()

		If String.IsNullOrEmpty(CLIP) Then
			Exit Sub
		End If
		Debug.Print("コピペ実行" & 0)
		Dim LS1 As List(Of List(Of String)) = リスト取得_エクセルコピー文字(CLIP)
		Dim F行数 As Integer = LS1.Count
		If LS1.Count = 0 Then
			MsgBox("データがありませんでした" & vbCrLf &
				   "データが入力された表を貼付元としてコピーしてください")
			Exit Sub
		End If
		If F行数 > 6 Then
			MsgBox("貼付行数が6行を超えています" & vbCrLf &
				   "貼付行数は6行以内としてください")
			Exit Sub

		End If


		Debug.Print("コピペ実行" & 0)

		Dim F列数 As Integer = 1
		' This pass finds the widest row; an over-wide row aborts before any cell is written.
		For xi As Integer = 0 To LS1.Count - 1 Step 1
			Dim LS2 As List(Of String) = LS1(xi)
			For xj As Integer = 0 To LS2.Count - 1 Step 1
				Dim data As String = LS2(xj)

				If data.Contains(vbLf) Then

					If data.EndsWith("""") Then
						data = 文字列取得_削る文末(data, 1, False)
					End If
					If data.StartsWith("""") Then
						data = 文字列取得_削る文頭(data, 1, False)
					End If
					data = data.Replace(vbLf, vbCrLf)
				End If
				If LS2.Count > F列数 Then
					F列数 = LS2.Count
					If F列数 > 15 Then
						MsgBox("列が規定値を超えています" & vbCrLf &
							   "15列以内としてください")
						Exit Sub
					End If
				End If
			Next
		Next
		' A multi-line cell loses one leading and one trailing quote, and its LF breaks become
		' CRLF for the wrapping cells. For example, quoted a LF b becomes a CRLF b; single-line
		' cells are left as they are.
		For xi As Integer = 0 To LS1.Count - 1 Step 1
			Dim LS2 As List(Of String) = LS1(xi)
			For xj As Integer = 0 To LS2.Count - 1 Step 1
				Dim data As String = LS2(xj)

				If data.Contains(vbLf) Then
					If data.EndsWith("""") Then
						data = 文字列取得_削る文末(data, 1, False)
					End If
					If data.StartsWith("""") Then
						data = 文字列取得_削る文頭(data, 1, False)
					End If
					data = data.Replace(vbLf, vbCrLf)
					LS2(xj) = data

				End If

			Next
		Next
		' Cell xj goes to grid column xj+1 because column 0 holds the row numbers.
		For xi As Integer = 0 To LS1.Count - 1 Step 1
			Dim LS2 As List(Of String) = LS1(xi)
			For xj As Integer = 0 To LS2.Count - 1 Step 1
				Dim data As String = LS2(xj)
				DGV(xj + 1, xi).Value = data
			Next
		Next
		参親父.ポプリ設定.オプション貼付_貼付行数 = LS1.Count

		貼付済 = True
		画面更新()
		画面更新_貼付イメージ()

		PN1.Visible = True


		MsgBox("データを貼付しました。" & vbCrLf &
			   "貼付例がご希望の貼付状態になるように設定してください")

	End Sub

	''' <summary>
	''' Gathers data column 列 from the first 貼付行数 rows and combines them through 参親父.合成文字列. A value
	''' of -1 means the column is unassigned and gives an empty string.
	''' </summary>
	Public Function 合成文字列_DGVの列指定(ByVal 列 As Integer, ByVal 数量列です As Boolean) As String
		If 列 = -1 Then Return ""
		Dim LS1 As New List(Of String)
		For xi As Integer = 0 To 参親父.ポプリ設定.オプション貼付_貼付行数 - 1 Step 1
			Dim data As String = DGV(列 + 1, xi).Value
			LS1.Add(data)
		Next
		Return 参親父.合成文字列(LS1, 数量列です)
	End Function



	''' <summary>
	''' Each label shows its mapped column combined; quantity, unit price and amount are passed as
	''' numeric columns.
	''' </summary>
	Public Sub 画面更新_貼付イメージ()
		If 貼付済 = False Then Exit Sub
		ラ記号.Text = ""
		ラ名称.Text = ""
		ラ仕様.Text = ""
		ラ数量.Text = ""
		ラ単位.Text = ""
		ラ単価.Text = ""
		ラ金額.Text = ""
		ラ備考.Text = ""


		ラ記号.Text = 合成文字列_DGVの列指定(参親父.ポプリ設定.オプション貼付_記号idx, False)
		ラ名称.Text = 合成文字列_DGVの列指定(参親父.ポプリ設定.オプション貼付_名称idx, False)
		ラ仕様.Text = 合成文字列_DGVの列指定(参親父.ポプリ設定.オプション貼付_仕様idx, False)
		ラ数量.Text = 合成文字列_DGVの列指定(参親父.ポプリ設定.オプション貼付_数量idx, True)
		ラ単位.Text = 合成文字列_DGVの列指定(参親父.ポプリ設定.オプション貼付_単位idx, False)
		ラ単価.Text = 合成文字列_DGVの列指定(参親父.ポプリ設定.オプション貼付_単価idx, True)
		ラ金額.Text = 合成文字列_DGVの列指定(参親父.ポプリ設定.オプション貼付_金額idx, True)
		ラ備考.Text = 合成文字列_DGVの列指定(参親父.ポプリ設定.オプション貼付_備考idx, False)

	End Sub

	''' <summary>
	''' Saves the settings, shows usage notes and closes the form.
	''' </summary>
	Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
		設定保存()

		MsgBox("エクセル貼付の貼付ルールを設定しました。")
		MsgBox("エクセル貼付は" & vbCrLf &
			   "ショートカットキー「Ctrl＋B」に設定されています" & vbCrLf &
			   "繰り返しご利用される場合は是非ご参考ください。")
		Me.Close()
		Me.Dispose()
	End Sub

	''' <summary>
	''' The reverse of 画面更新: a control value of 0 stores -1. If no radio button is checked, the row
	''' flag stays unchanged.
	''' </summary>
	Public Sub 設定保存()
		参親父.ポプリ設定.オプション貼付_記号idx = N記号.Value - 1
		参親父.ポプリ設定.オプション貼付_名称idx = N名称.Value - 1
		参親父.ポプリ設定.オプション貼付_仕様idx = N仕様.Value - 1
		参親父.ポプリ設定.オプション貼付_単位idx = N単位.Value - 1
		参親父.ポプリ設定.オプション貼付_数量idx = N数量.Value - 1
		参親父.ポプリ設定.オプション貼付_単価idx = N単価.Value - 1
		参親父.ポプリ設定.オプション貼付_金額idx = N金額.Value - 1
		参親父.ポプリ設定.オプション貼付_備考idx = N備考.Value - 1

		参親父.ポプリ設定.オプション貼付_貼付行数 = N一行数.Value
		Select Case True
			Case R上優先.Checked
				参親父.ポプリ設定.オプション貼付_貼付フラグ = 宣言.オプション貼付_行設定.上優先
			Case R下優先.Checked
				参親父.ポプリ設定.オプション貼付_貼付フラグ = 宣言.オプション貼付_行設定.下優先
			Case R行指定.Checked
				参親父.ポプリ設定.オプション貼付_貼付フラグ = 宣言.オプション貼付_行設定.行指定
		End Select
		参親父.ポプリ設定.オプション貼付_貼付指定行idx = N行指定.Value - 1

		' The same clamp as in 画面更新, but the clamped one-based value is also pushed back into
		' N行指定.
		If 参親父.ポプリ設定.オプション貼付_貼付指定行idx > 参親父.ポプリ設定.オプション貼付_貼付行数 - 1 Then
			参親父.ポプリ設定.オプション貼付_貼付指定行idx = 参親父.ポプリ設定.オプション貼付_貼付行数 - 1
			N行指定.Value = 参親父.ポプリ設定.オプション貼付_貼付行数

		End If

	End Sub


	''' <summary>
	''' Closes without calling 設定保存; values already written by the mouse-up handler are kept.
	''' </summary>
	Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
		Me.Close()
		Me.Dispose()
	End Sub


	Private Sub DGV_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles DGV.CellBeginEdit
		' Cancels every edit, so the grid changes only through code.
		e.Cancel = True

	End Sub

	''' <summary>
	''' A click on any cell shows instructions when the clipboard has no text; otherwise it asks
	''' before pasting.
	''' </summary>
	Private Sub DGV_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGV.CellMouseDown

		Dim CLIP As String
		CLIP = Clipboard.GetText()

		If String.IsNullOrEmpty(CLIP) Then
			MsgBox("「EXCEL貼付」の貼付位置を設定します" & vbCrLf &
				   "コピー元のエクセル等で一行分の明細データをコピーして赤色セルに貼付してください。" & vbCrLf)
			Exit Sub
		End If
		If MsgBox("クリップボードのコピーデータを赤色セルに貼付しますか", vbYesNo) = MsgBoxResult.Yes Then
			コピペ実行()
		End If
	End Sub

	''' <summary>
	''' Every mouse-up on these controls saves all settings at once and refreshes the preview after
	''' a paste.
	''' </summary>
	Private Sub N記号_MouseUp(sender As Object, e As MouseEventArgs) Handles N記号.MouseUp, N名称.MouseUp, N仕様.MouseUp, N単位.MouseUp, N数量.MouseUp, N単価.MouseUp, _
		N金額.MouseUp, N備考.MouseUp, N一行数.MouseUp, N行指定.MouseUp, R上優先.MouseUp, R行指定.MouseUp, R下優先.MouseUp
		設定保存()
		If 貼付済 = True Then 画面更新_貼付イメージ()
	End Sub

	''' <summary>
	''' Shows the paste instructions each time the form opens.
	''' </summary>
	Private Sub オプション貼付設定フォームクラス_Shown(sender As Object, e As EventArgs) Handles Me.Shown
		MsgBox("「EXCEL貼付」の貼付位置を設定します" & vbCrLf &
			   "コピー元のエクセル等で一行分の明細データをコピーして赤色セルに貼付してください。" & vbCrLf)
	End Sub
End Class
