' Holds the program's shared state as module-level fields: balances, the selected row and date,
' the entry being added, year and month values, and the category tables. Main loads himoku.csv
' into himoku and himokuSu before running Form3, so forms opened afterward see a filled table.
Imports System.IO
Module Module1
    Public Zandaka As Integer                       ''今回残高
    Public GenZandaka As Integer                    ''前回残高
    Public MotoZandaka As Integer
    Public selectedRow As DataGridViewRow           '選択された行
    Public ImaYear As Integer                       ''今年
    Public ImaMonth As Integer                      ''今月
    Public MotoMonth As Integer                      ''今月
    Public selectedDate As Date                     '選択された日付
    Public HimokuSelected As String                 '追加する時の項目
    Public HimokuPlusMinus As String                '追加する時のプラスマイナス
    Public UchiwakeSelected As String               '追加する時の内訳
    Public KingakuHozon As Integer                  '追加する時の金額
    Public BikouHozon As String                     '追加する時の備考
    Public selectedRowHozon As DataGridViewRow      '編集のために選択された行を保存

    Public ZenMonth As Integer                      'その月の前月を表す
    Public hStream As FileStream 'FileStreamオブジェクト
    Public fileName As String '読込対象のファイル名
    Public GenFileName As String                    ''現在開いている取引データファイル名
    Public ImaFileName As String
    Public MyDGV As DataGridView                    'データグリッド表示用
    Public himokuSu As Integer
    Public uchiwakeSu As Integer
    Public bikoSu As Integer
    Public kurikoshigaku As Integer

    ''' <summary>
    ''' Column 0 holds a category name and column 1 its plus/minus marker; indices 0 to 40 allow 41
    ''' entries.
    ''' </summary>
    Public himoku(40, 1) As String                  '項目とプラスマイナス

    Public uchiwake(uchiwakeSu, 2) As String        '内訳を保存

    Public biko(40, 1) As String

    ''ファイルはすべてDataフォルダに保存する　このソフトの場所はC:\Program Files\Kadukai2.00のときに
    ''フォルダは　C:\Program Files\Kadukai2.00\Data

    '実行ファイルの完全なパスを取得
    Public exePath As String = System.AppDomain.CurrentDomain.BaseDirectory

    ' 実行ファイルのあるディレクトリを基準に "Data" フォルダのパスを指定
    Public dataFolderPath As String = System.IO.Path.Combine(exePath, "Data")

    Public DataSu As Integer = 0                    '予算等の配列に入っているデータの数

    ''' <summary>
    ''' The Integer 0 is converted here to the string "0".
    ''' </summary>
    Public SagakuFugo As String = 0                 ''差額のプラスマイナスを記憶
    Public Sagaku As Integer = 0

    ''' <summary>
    ''' Untyped fields are Object; these date values are taken once at module initialization and are
    ''' not refreshed, and "ddd" gives the current culture's abbreviated weekday name.
    ''' </summary>
    Public ImaDay = Date.Now.Day.ToString
    Public ImaYoubi = Date.Now.ToString("ddd")

    Public selectedMonth As DateTime = Now

    Public today As Date = Date.Today
    Public GenYear As String = today.Year
    Public GenMonth As String = today.Month
    Public GenDay = Date.Now.Day.ToString
    Public GenYoubi = Date.Now.ToString("ddd")

    Public HimokuHenko = 0                          '項目番号を格納する変数

    ''' <summary>
    ''' 実行ファイルの横の himoku.csv を himoku と himokuSu に読み込む（2項目以上の行を数える）
    ''' </summary>
    Public Sub HimokuYomikomi()
        ' Resetting the count makes a repeated call refill the table from index 0.
        himokuSu = 0
        For Each line As String In File.ReadAllLines(Path.Combine(exePath, "himoku.csv"))
            Dim parts As String() = line.Split(","c)
            ' Lines with fewer than two comma-separated fields are skipped, and fields after the
            ' second are ignored.
            If parts.Length > 1 Then
                himoku(himokuSu, 0) = parts(0)
                himoku(himokuSu, 1) = parts(1)
                himokuSu += 1
            End If
        Next
    End Sub

    <STAThread>
    Public Sub Main()
        ' If the file is missing, File.ReadAllLines throws here, before any form appears.
        HimokuYomikomi()
        Application.Run(New Form3())
    End Sub

End Module
