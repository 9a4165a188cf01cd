''' <summary>
''' The estimate model as the grid drives it: rows typed into a sheet and its totals.
''' </summary>
Public Class 見積モデルTests

    ''' <summary>
    ''' Row 3 gives 2 × 1500 = 3000 and row 4 gives (3*2) × 100 = 600, so node 0 totals 3600.
    ''' </summary>
    <Fact>
    Public Sub 入力した行の金額と合計が計算される()
        Dim 親父 As New 親父クラス
        Dim ノード As ノードクラス = 親父.指定ノード(0)
        ノード.再配置_行数整理(親父)
        行を入力(親父, ノード, 3, "型枠", "2", "1500")
        行を入力(親父, ノード, 4, "鉄筋", "3*2", "100")

        Assert.Equal(行属性.E通常行, ノード.行要素リスト(3).パブ行属性)
        Assert.Equal(3600L, 親父.起動時処理合計フル更新(0))
        Assert.True(親父.編集されました)
    End Sub

    ''' <summary>
    ''' "2+" is not a formula, so the row adds nothing and the total stays 0.
    ''' </summary>
    <Fact>
    Public Sub 計算式にならない数量は入らない()
        Dim 親父 As New 親父クラス
        Dim ノード As ノードクラス = 親父.指定ノード(0)
        ノード.再配置_行数整理(親父)
        行を入力(親父, ノード, 3, "型枠", "2+", "1500")
        Assert.Equal(0L, 親父.起動時処理合計フル更新(0))
    End Sub

    ''' <summary>
    ''' On closing, the last typed row is kept and the new last row is a total; the total is 3000.
    ''' </summary>
    <Fact>
    Public Sub 合計行の無い明細を閉じると最後の行は残り足した頁の最後が合計になる()
        Dim 親父 As New 親父クラス
        Dim ノード As ノードクラス = 親父.指定ノード(0)
        ノード.再配置_行数整理(親父)
        Dim 最後 As Integer = ノード.最大行idx
        行を入力(親父, ノード, 最後, "型枠", "2", "1500")

        ノード.ノード開閉_閉じる前処理_上下ノード合計更新や文字複写(親父)

        Assert.Equal("型枠", ノード.行要素リスト(最後)._名称)
        Assert.Equal(行属性.L合計, ノード.行要素リスト(ノード.最大行idx).パブ行属性)
        Assert.Equal(3000L, ノード._ノード合計_フル計算ではない(0, 親父))
    End Sub

End Class
