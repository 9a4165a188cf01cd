''' <summary>
''' Serializable container for the cover-sheet texts (表紙11番号 through 表紙20), plus the sheet name and
''' the cell addresses where each text goes. The constructor fills sample texts, then calls セット書式(1)
''' to pick the default layout. Later calls to セット書式 switch among the four layouts by overwriting
''' the sheet name and all ten address fields, while leaving the texts untouched. Several layouts
''' set some addresses to empty strings.
''' </summary>
<Serializable()> _
Public Class 表紙内容クラス
    Public 表紙シート名 As String
    Public 表紙11番号 As String
    Public 表紙12宛名 As String
    Public 表紙14 As String
    Public 表紙15 As String
    Public 表紙16 As String
    Public 表紙17 As String
    Public 表紙18 As String
    Public 表紙19 As String
    Public 表紙20 As String
    Public 表紙_セルアドレス11 As String
    Public 表紙_セルアドレス12 As String
    Public 表紙_セルアドレス13金額 As String
    Public 表紙_セルアドレス14 As String
    Public 表紙_セルアドレス15 As String
    Public 表紙_セルアドレス16 As String
    Public 表紙_セルアドレス17 As String
    Public 表紙_セルアドレス18 As String
    Public 表紙_セルアドレス19 As String
    Public 表紙_セルアドレス20 As String


    ''' <summary>
    ''' Sets sample values for every text field, then hands the sheet name and address fields to
    ''' セット書式. The sheet name assigned first is therefore set again straight away by its Case Else
    ''' branch.
    ''' </summary>
    Public Sub New()

        表紙シート名 = "書式1"
        表紙11番号 = "見積番号　№000001-000001"
        表紙12宛名 = "●●不動産株式会社　東京支店"
        表紙14 = "●●●●スタジアム建設工事"

        表紙15 = "東京都●●区●●町"


        表紙16 = "　　　年　　　月　　　日"
        表紙17 = ""
        表紙18 = ""
        表紙19 = ""
        表紙20 = "見積次郎"

        セット書式(1)

    End Sub
    ''' <summary>
    ''' Only 2, 3 and 4 have their own branches; 1 and any other number, including 0 or a negative,
    ''' select the 書式1 layout. Each branch assigns the sheet name and every address field, so no
    ''' address from a previous layout survives a switch.
    ''' </summary>
    Public Sub セット書式(ByVal 指定番号 As Integer)

        Select Case 指定番号
            Case 2
                表紙シート名 = "書式2"
                表紙_セルアドレス11 = ""
                表紙_セルアドレス12 = "C8"
                表紙_セルアドレス13金額 = "H13"
                表紙_セルアドレス14 = "F17"
                表紙_セルアドレス15 = "F19"
                表紙_セルアドレス16 = "J3"
                表紙_セルアドレス17 = ""
                表紙_セルアドレス18 = ""
                表紙_セルアドレス19 = ""
                表紙_セルアドレス20 = ""

            Case 3
                表紙シート名 = "書式3"
                表紙_セルアドレス11 = "D4"
                表紙_セルアドレス12 = "D6"
                表紙_セルアドレス13金額 = "Y22"
                表紙_セルアドレス14 = "I11"
                表紙_セルアドレス15 = "I13"
                表紙_セルアドレス16 = "Z3"
                表紙_セルアドレス17 = ""
                表紙_セルアドレス18 = ""
                表紙_セルアドレス19 = ""
                表紙_セルアドレス20 = "AA15"
            Case 4
                表紙シート名 = "書式4"
                表紙_セルアドレス11 = "C3"
                表紙_セルアドレス12 = "C7"
                表紙_セルアドレス13金額 = "Z28"
                表紙_セルアドレス14 = "H13"
                表紙_セルアドレス15 = "H15"
                表紙_セルアドレス16 = "AB7"
                表紙_セルアドレス17 = ""
                表紙_セルアドレス18 = ""
                表紙_セルアドレス19 = ""
                表紙_セルアドレス20 = "AD21"

            Case Else
                表紙シート名 = "書式1"
                表紙_セルアドレス11 = ""
                表紙_セルアドレス12 = "D4"
                表紙_セルアドレス13金額 = "K13"
                表紙_セルアドレス14 = "K16"
                表紙_セルアドレス15 = ""
                表紙_セルアドレス16 = "Y4"
                表紙_セルアドレス17 = ""
                表紙_セルアドレス18 = ""
                表紙_セルアドレス19 = ""
                表紙_セルアドレス20 = ""
        End Select

    End Sub

End Class
