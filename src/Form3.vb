' Builds a summary window over the monthly CSV files in the Data folder beside the executable. It
' has three tab pages: a per-month breakdown, a per-year grid and a keyword search. Load lists the
' month files and their distinct years in descending order and prepares the grid layouts. Picking
' a month reads that file into the hidden DataGridView31 and writes totals, shares and text bar
' charts into DataGridView33. Picking a year reads each matching month file through DataGridView42
' into the month columns of DataGridView41, and either summary can be exported as Shift-JIS CSV to
' Documents.
Option Explicit On
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

Public Class Form3
    ''' <summary>
    ''' Row index in DataGridView33 of the expense-total line, rewritten each time a month is shown;
    ''' it stays 0 until the first month is selected.
    ''' </summary>
    Public HimokuMinus As Integer = 0
    ''' <summary>
    ''' Next free row in DataGridView33 while expense items are written; reset to 4 for each month
    ''' so items start just below the expense heading.
    ''' </summary>
    Public gyo As Integer = 0
    ''' <summary>
    ''' Fills both list boxes from the Data folder, sorts them descending, builds three grid
    ''' layouts, then removes duplicate years. Each year entry is the first four characters of a
    ''' file name, so a CSV file whose name is shorter than four characters makes Substring throw
    ''' and aborts the load.
    ''' </summary>
    Private Sub Form3_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The image beside the exe is shared by all three pages. FromFile throws if it is missing.
        Dim pic1 As Image = Image.FromFile(Path.Combine(Application.StartupPath, "Back1.jpg"))
        TabPage1.BackgroundImage = pic1
        TabPage2.BackgroundImage = pic1
        TabPage3.BackgroundImage = pic1

        ' The Data folder is resolved from the executable's folder, not the current directory, so
        ' it does not depend on how the program was started.
        Dim dataFolderPath As String = Path.Combine(Application.StartupPath, "Data")
        ' Dataフォルダが存在するか確認
        If Directory.Exists(dataFolderPath) Then
            ' GetFiles returns every file, so the extension test below keeps only .csv files (any
            ' letter case), and Zandaka.csv is skipped by its exact name.
            For Each filePath As String In Directory.GetFiles(dataFolderPath)
                Dim fileName As String = Path.GetFileName(filePath)

                ' "Zandaka.csv"を除外
                If fileName = "Zandaka.csv" Then Continue For

                ' ファイル拡張子が".csv"の場合のみ処理
                If Path.GetExtension(fileName).ToLower() = ".csv" Then
                    ' ファイル名から拡張子を除いた部分をリストボックスに追加
                    ListBox31.Items.Add(Path.GetFileNameWithoutExtension(fileName))
                    ' One year entry is added per month file, so a year appears here several times
                    ' until the de-duplication at the end of Load.
                    ListBox32.Items.Add(fileName.Substring(0, 4))
                End If
            Next
        Else
            ' When the folder is missing both list boxes stay empty and the sorting steps below
            ' have nothing to do.
            MessageBox.Show("Dataフォルダが見つかりません。")
        End If


        '月間
        Dim datas As New List(Of String)

        ' ListBox31 からデータを取得
        For Each item In ListBox31.Items
            datas.Add(item.ToString())
        Next

        ' データをソート
        datas.Sort()
        ' Sort followed by Reverse gives descending order, so with names that start with the year
        ' the latest files are listed first.
        datas.Reverse()
        ' ListBox31 を一旦クリア
        ListBox31.Items.Clear()

        ' ソートしたデータを再びリストに追加
        For Each sortedData As String In datas
            ListBox31.Items.Add(sortedData)
        Next

        '年間集計
        ' リストに値を追加してからソートを行う
        Dim datas2 As New List(Of String)

        ' ListBox32 からデータを取得
        For Each item In ListBox32.Items
            datas2.Add(item.ToString())
        Next

        datas2.Sort()
        ' Duplicates are still present here but sit next to each other after sorting.
        datas2.Reverse()
        ' ListBox32 を一旦クリア
        ListBox32.Items.Clear()

        ' ソートしたデータを再びリストに追加
        For Each sortedData As String In datas2
            ListBox32.Items.Add(sortedData)
        Next

        'DataGridView31の作成
        DataGridView31Sakusei()
        'DataGridView33の作成
        DataGridView33Sakusei()
        'DataGridView42の作成
        DataGridView42Sakusei()

        '年間集計CSVボタン用
        Dim yearList As String() = ListBox32.Items.Cast(Of String)().Distinct().ToArray()

        ' 重複を除去してListBoxにセット
        ListBox32.Items.Clear()
        ' Distinct keeps the first occurrence in its original order, so the descending order
        ' survives: 2024, 2024, 2023 becomes 2024, 2023.
        ListBox32.Items.AddRange(yearList)

    End Sub
    ''' <summary>
    ''' Sets up the item, sign and amount columns of the grid that holds one month's raw lines; it
    ''' is hidden because it only serves as working data for the report in DataGridView33.
    ''' </summary>
    Public Sub DataGridView31Sakusei()
        '(DataGridView31)
        DataGridView31.ColumnCount = 3
        DataGridView31.Columns(0).HeaderText = "費目"
        DataGridView31.Columns(1).HeaderText = "+-"
        DataGridView31.Columns(2).HeaderText = "  金額"
        'ヘッダー中央寄せ
        For Each column As DataGridViewColumn In DataGridView31.Columns
            column.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

        ' 列幅を調整
        DataGridView31.Columns(0).Width = 100
        DataGridView31.Columns(1).Width = 20
        DataGridView31.Columns(2).Width = 80
        DataGridView31.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView31.Visible = False
    End Sub
    ''' <summary>
    ''' Prepares the four-column report grid: label, amount, percentage, and a wide column for the
    ''' text bar chart. Headers and borders are off because the report writes its own title rows.
    ''' </summary>
    Public Sub DataGridView33Sakusei()
        '(DataGridView33)
        DataGridView33.ColumnCount = 4
        DataGridView33.Columns(0).HeaderText = ""
        DataGridView33.Columns(1).HeaderText = ""
        DataGridView33.Columns(2).HeaderText = ""
        DataGridView33.Columns(3).HeaderText = ""
        'ヘッダー非表示
        DataGridView33.ColumnHeadersVisible = False
        'セルの境界線非表示
        DataGridView33.CellBorderStyle = DataGridViewCellBorderStyle.None
        ' 列幅を調整
        DataGridView33.Columns(0).Width = 140
        DataGridView33.Columns(1).Width = 80
        DataGridView33.Columns(2).Width = 80
        DataGridView33.Columns(3).Width = 500
        '列内の右寄せ
        DataGridView33.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView33.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    End Sub

    ''' <summary>
    ''' Same item, sign and amount layout as DataGridView31, used by the yearly view to hold one
    ''' month file at a time; only widths are set here.
    ''' </summary>
    Public Sub DataGridView42Sakusei()
        '(DataGridView42)
        DataGridView42.ColumnCount = 3
        DataGridView42.Columns(0).HeaderText = "費目"
        DataGridView42.Columns(1).HeaderText = "+-"
        DataGridView42.Columns(2).HeaderText = "  金額"
        ' 列幅を調整
        DataGridView42.Columns(0).Width = 100
        DataGridView42.Columns(1).Width = 20
        DataGridView42.Columns(2).Width = 80
    End Sub


    ''' <summary>
    ''' Rebuilds the monthly report for the selected file in a fixed order: title, expense items,
    ''' expense total, income items, carry-over, income total and balance. Each CSV line must have
    ''' at least six fields, with the item at index 2, the sign at index 4 and an integer amount at
    ''' index 5. A shorter line or a non-numeric amount throws and stops the report.
    ''' </summary>
    Private Sub ListBox31_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox31.SelectedIndexChanged
        '※MsgBoxの時、ListBox.SelectedItem.ToString()を使いListBoxのEnterを選択可
        DataGridView31.Rows.Clear()
        Dim fileName As String = ""
        Dim f1row As Integer

        ' The event also fires when the selection is cleared; SelectedItem is then Nothing and
        ' both grids stay empty.
        If ListBox31.SelectedItem IsNot Nothing Then
            fileName = ListBox31.SelectedItem.ToString()
            ' The list shows names without extension, so .csv is appended again to reach the file
            ' Load found.
            Dim lines As String() = File.ReadAllLines(Path.Combine(Application.StartupPath, "Data", fileName & ".csv"))
            ' Records this file's line count in DataSu; the yearly view overwrites the same value
            ' for each file it reads.
            DataSu = lines.Length
            Dim cls() As String
            Dim rowi As Integer = 0
            DataGridView31.Rows.Clear()
            'CSVファイルを読込//「1行を だ・て・い・ぜ・い,+-,金額,」に分割し、行列番号に格納
            For Each i As String In lines
                ' Split keeps empty fields, so a line like a,b,c,,+,500 gives six entries with c
                ' as the item, + as the sign and 500 as the amount.
                cls = Split(i, ",")
                DataGridView31.Rows.Add()
                DataGridView31.Rows(rowi).Cells(0).Value = cls(2)    '費目
                DataGridView31.Rows(rowi).Cells(1).Value = cls(4)   '
                ' CInt throws on an empty or non-numeric amount field.
                DataGridView31.Rows(rowi).Cells(2).Value = CInt(cls(5))
                rowi += 1
            Next

            '月間集計 (DataGridView33)
            DataGridView33.Rows.Clear()
            ' Twenty spare rows are created first so that fixed-offset rows written later exist.
            ' With e expense and i income items the grid ends with 24+e+i rows, while the highest
            ' index written, the balance, is 10+e+i.
            For i As Integer = 1 To 20
                DataGridView33.Rows.Add()
            Next
            '列内の右寄せ
            DataGridView33.Columns(1).DefaultCellStyle.Format = "N0"
            ' Horizontal gray rules are switched on only when a month is shown; the initial layout
            ' has no borders.
            DataGridView33.CellBorderStyle = DataGridViewCellBorderStyle.SingleHorizontal
            DataGridView33.GridColor = Color.Gainsboro
            '2で金額表示の列にタイトル表示し，3で罫線表示のため一行空白
            DataGridView33.Rows.Add()
            'DataGridView33に列追加
            '支出
            Dim year As String = fileName.Substring(0, 4)
            ' Year is taken from the first four characters and month from the last two. A file
            ' named 202403, for example, gives the title " 2024年03月".
            Dim month As String = fileName.Substring(fileName.Length - 2, 2)
            DataGridView33.Rows.Add()
            ' 行の幅を広げる
            DataGridView33.Rows(0).Height = 10

            ' Row 1 holds the title; Button2 reads this cell to name the exported file.
            DataGridView33.Rows(1).Cells(0).Value = $" {year}年{month}月"
            DataGridView33.Rows(1).Cells(0).Style.Font = New Font("游ゴシック", 14, FontStyle.Bold)
            DataGridView33.Rows.Add()
            ' Rows 0 and 2 are shrunk to 10 pixels so they act as spacers around the title.
            DataGridView33.Rows(2).Height = 10
            DataGridView33.Rows.Add()
            ' Row 3 is the expense heading, which is why gyo later starts at 4.
            DataGridView33.Rows(3).Cells(0).Value = "　支　　出"
            DataGridView33.Rows(3).Cells(0).Style.Font = New Font("游ゴシック", 12, FontStyle.Bold)

            'DataGridView31の行数のカウント
            '最後に追加された行がnewの場合は-1
            f1row = DataGridView31.Rows.Cast(Of DataGridViewRow)().Count(Function(row) Not row.IsNewRow)

            'DataGridView31Row所得
            '合計(金額)用変数a
            Dim wa0 As Integer = 0
            '合計(金額)用変数b
            Dim wb0 As Integer = 0
            '合計(金額)用変数c
            Dim wc0 As Integer = 0

            '合計(金額)
            For i As Integer = 0 To f1row - 1
                ' This first pass sums every '-' line whatever its item, giving the expense total
                ' wa0. A '-' line whose item is not in himoku still counts toward this total. wa0
                ' is the divisor for every expense share and the value on the expense-total row.
                If DataGridView31.Rows(i).Cells(1).Value = "-" Then
                    wa0 += DataGridView31.Rows(i).Cells(2).Value   '総額
                End If
            Next
            ' gyo then advances by one for each expense item that gets a row.
            gyo = 4 '支出タイトルの行数で4
            Dim x As Integer
            ' Walks the himoku table in order, so expense rows appear in table order, not by
            ' amount; entries whose kind is '+' are skipped here.
            For x = 0 To himokuSu - 1
                '支出明細 項目
                '金額クリア （-のもの）
                Dim wa1 As Integer = 0
                '項目 himoku(x, 0)
                Dim koumoku As Object = himoku(x, 0)
                'kubun  himoku(x, 1)
                Dim kubun As Object = himoku(x, 1)

                '金額集計
                If kubun <> "+" Then
                    ' Per-item sum counts only lines with the same item name and a '-' sign, so an
                    ' income line under the same name does not enter the expense figure.
                    For i As Integer = 0 To f1row - 1
                        'DataGridView31の項目：koumoku と）金額の項目が：kubunの場合
                        If DataGridView31.Rows(i).Cells(0).Value = koumoku And DataGridView31.Rows(i).Cells(1).Value = "-" Then
                            wa1 += DataGridView31.Rows(i).Cells(2).Value
                        End If
                    Next
                    ' An entry with an empty name, or with a kind other than '-', gets no row and
                    ' gyo does not advance.
                    If kubun = "-" And Not String.IsNullOrEmpty(koumoku) Then '項目が空欄（null）でなければ
                        '出力 支出
                        DataGridView33.Rows.Add()
                        DataGridView33.Rows(gyo).Cells(0).Value = "       " & koumoku
                        DataGridView33.Rows(gyo).Cells(1).Value = wa1
                        '12>0のとき
                        If wa0 <> 0 Then
                            ' Share of the expense total with one decimal. Visual Basic's / on two
                            ' Integers is floating division, so wa1=15000 and wa0=60000 show 25.0%
                            ' without truncation.
                            DataGridView33.Rows(gyo).Cells(2).Value = $"{wa1 / wa0 * 100:0.0}%"
                            ' Bar length is the share scaled to 40 characters; the same 15000 of
                            ' 60000 gives 10.0, drawn as ten block characters.
                            Dim hanb As Double = wa1 / wa0 * 40   'ลดทอนลงเท่าไหร่
                            ' A non-zero share that would round to nothing is raised to one block
                            ' so small items still show a bar; a zero amount stays at zero.
                            If hanb > 0 And hanb < 1 Then hanb = 1
                            ' Convert.ToInt32 rounds half to even, so 2.5 becomes 2 and 3.5
                            ' becomes 4.
                            Dim hanbInt As Integer = Convert.ToInt32(hanb) 'double→int

                            '半角文字の棒グラフ表示
                            Dim repeatWa1 As String = New String("█"c, hanbInt)

                            Dim cell = DataGridView33.Rows(gyo).Cells(3)
                            cell.Value = repeatWa1
                            ' Arial Black is applied only to the bar cell; the label and amount
                            ' columns keep the grid's default font.
                            cell.Style.Font = New Font("Arial Black", 10, FontStyle.Regular)
                            '行ごとに色の変更

                            Dim random As New Random()
                            Dim randomColor As Color
                            Do
                                randomColor = Color.FromArgb(random.Next(256), random.Next(256), random.Next(256))
                            Loop Until randomColor <> Color.White
                            ' The color goes only to the bar column, so each item's bar differs
                            ' while its text keeps the default color.
                            DataGridView33.Rows(gyo).Cells(3).Style.ForeColor = randomColor
                        Else
                            ' With no expenses at all the share cell is blanked and no bar is
                            ' drawn, so no share is computed from a zero total.
                            DataGridView33.Rows(gyo).Cells(2).Value = ""
                        End If
                        gyo += 1
                    Else
                        wc0 += 1
                    End If
                End If
            Next
            'DataGridView33(支出合計)

            x = gyo

            ' The expense total lands on the first row after the last printed expense item.
            DataGridView33.Rows(x).Cells(1).Value = wa0
            DataGridView33.Rows(x).Cells(0).Value = "　支出合計"
            DataGridView33.Rows(x).Cells(0).Style.Font = New Font("游ゴシック", 12, FontStyle.Bold)
            ' With three printed expense items, gyo goes from 4 to 7, so HimokuMinus becomes 7.
            HimokuMinus = x
            ' GyoR anchors the income block: GyoR+1 stays blank, the heading goes at GyoR+2, and
            ' GyoR+3 is the next income row, advanced per income item.
            Dim GyoR As Integer = x
            '一行空白
            DataGridView33.Rows(GyoR + 2).Cells(0).Value = "　収　　入"
            DataGridView33.Rows(GyoR + 2).Cells(0).Style.Font = New Font("游ゴシック", 12, FontStyle.Bold)
            '収入 DataGridView31
            For i As Integer = 0 To f1row - 1

                ' wb0 sums every '+' line, including the first line when its sign is '+'; that
                ' first line's amount is also shown separately as the carry-over.
                If DataGridView31.Rows(i).Cells(1).Value = "+" Then
                    wb0 += DataGridView31.Rows(i).Cells(2).Value   '総額
                End If
            Next

            ' Second pass over himoku lists income items in table order. The per-item sum is
            ' computed for every entry, but a row is written only for '+' entries with a name.
            For x = 0 To himokuSu - 1
                Dim wb1 As Integer = 0
                Dim koumoku As Object = himoku(x, 0)
                Dim kubun As Object = himoku(x, 1)

                For i As Integer = 0 To f1row - 1
                    If DataGridView31.Rows(i).Cells(0).Value = koumoku And DataGridView31.Rows(i).Cells(1).Value = "+" Then
                        wb1 += DataGridView31.Rows(i).Cells(2).Value
                    End If
                Next

                '収入

                If kubun = "+" And Not String.IsNullOrEmpty(koumoku) Then
                    DataGridView33.Rows.Add()
                    ' Income rows are placed from GyoR, not gyo. With three expense items the
                    ' total is row 7, the income heading row 9 and the first income item row 10.
                    DataGridView33.Rows(GyoR + 3).Cells(0).Value = "       " & koumoku
                    DataGridView33.Rows(GyoR + 3).Cells(1).Value = wb1
                    ' With no income the total is 0, so no share or bar is shown; a negative share
                    ' (after a deficit carry-over) gets no bar.
                    If wb0 <> 0 Then
                        DataGridView33.Rows(GyoR + 3).Cells(2).Value = $"{wb1 / wb0 * 100:0.0}%"
                        ' Same 40-character scale as the expense bars but measured against the
                        ' income total; for example, 200000 of 250000 gives 32 blocks.
                        Dim hanb As Double = wb1 / wb0 * 40   'ลดทอนลงเท่าไหร่
                        If hanb > 0 And hanb < 1 Then hanb = 1
                        Dim hanbInt As Integer = Math.Max(0, Convert.ToInt32(hanb)) 'double→int
                        '半角文字の棒グラフ表示
                        Dim repeatWa1 As String = New String("█"c, hanbInt)
                        Dim cell = DataGridView33.Rows(GyoR + 3).Cells(3)
                        cell.Value = repeatWa1
                        cell.Style.Font = New Font("Arial Black", 10, FontStyle.Regular)
                        '行ごとに色の変更
                        Dim random As New Random()
                        Dim randomColor As Color
                        Do
                            randomColor = Color.FromArgb(random.Next(256), random.Next(256), random.Next(256))
                        Loop Until randomColor <> Color.White
                        DataGridView33.Rows(GyoR + 3).Cells(3).Style.ForeColor = randomColor
                    End If
                    'DataGridView33の次の行
                    GyoR += 1
                End If
            Next

            '前月繰越
            DataGridView33.Rows(GyoR + 3).Cells(0).Value = "       前月繰越"
            ' After the loop, GyoR+3 is the row just below the last income item, so the carry-over
            ' follows the income list without a gap.
            DataGridView33.Rows(GyoR + 3).Cells(1).Value = DataGridView31.Rows(0).Cells(2).Value
            ' Carry-over is the amount on the month file's first line, shown as a share of the
            ' income total, with a fixed LightSkyBlue bar; none when the income total is 0, and
            ' no bar for a negative share.
            If wb0 <> 0 Then
                DataGridView33.Rows(GyoR + 3).Cells(2).Value = $"{DataGridView31.Rows(0).Cells(2).Value / wb0 * 100:0.0}%"
                Dim hanbZen As Double = DataGridView31.Rows(0).Cells(2).Value / wb0 * 40
                If hanbZen > 0 And hanbZen < 1 Then hanbZen = 1
                Dim hInt As Integer = Math.Max(0, Convert.ToInt32(hanbZen))  'double→int
                Dim repeatwb1 As String = New String("█"c, hInt)
                Dim cell1 = DataGridView33.Rows(GyoR + 3).Cells(3)
                cell1.Value = repeatwb1
                cell1.Style.Font = New Font("Arial Black", 10, FontStyle.Regular)
                DataGridView33.Rows(GyoR + 3).Cells(3).Style.ForeColor = Color.LightSkyBlue
            End If

            '収入合計
            DataGridView33.Rows(GyoR + 4).Cells(1).Value = wb0
            ' The income total sits directly under the carry-over; the balance goes two rows
            ' lower, leaving GyoR+5 blank.
            DataGridView33.Rows(GyoR + 4).Cells(0).Value = "　収入合計"
            DataGridView33.Rows(GyoR + 4).Cells(0).Style.Font = New Font("游ゴシック", 12, FontStyle.Bold)
            '残高
            DataGridView33.Rows(GyoR + 6).Cells(1).Value = wb0 - wa0
            ' Balance is income total minus expense total; for example, 250000 minus 180000 shows
            ' 70000.
            DataGridView33.Rows(GyoR + 6).Cells(0).Value = "　残　　高"
            DataGridView33.Rows(GyoR + 6).Cells(0).Style.Font = New Font("游ゴシック", 12, FontStyle.Bold)
        End If
    End Sub
    ''' <summary>
    ''' Closes the window; Button31 and Button41 do the same.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()

    End Sub
    'CSVボタン(DataGridView33)
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        '空白データの場合、MessageBoxを表示
        If DataGridView33.Rows.Count = 0 OrElse DataGridView33.Rows.Cast(Of DataGridViewRow).All(Function(row) row.IsNewRow) Then
            ' The report grid gets its rows only in the ListBox31 handler, so it is empty until a
            ' month has been selected.
            MessageBox.Show("作成する月を選択して下さい")
        Else
            '全てのエンコーディングを登録
            System.Text.Encoding.RegisterProvider(System.Text.CodePagesEncodingProvider.Instance)
            'DataGridView上のデータ読み込み
            Dim documentsPath As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            ' The file name comes from the title cell with its leading space trimmed, so "
            ' 2024年03月" becomes 2024年03月月間集計.csv.
            Dim fileName As String = DataGridView33.Rows(1).Cells(0).Value.ToString().TrimStart() ' 先頭のスペースを削除
            Dim filePath As String = Path.Combine(documentsPath, fileName & "月間集計.csv")
            ' Shift-JIS needs the code-page provider registered just above. False overwrites any
            ' earlier export for the same month.
            Using writer As New StreamWriter(filePath, False, Encoding.GetEncoding("Shift-JIS"))
                '列名
                For Each column As DataGridViewColumn In DataGridView33.Columns
                    ' All four headers were set to empty strings, so the header line is just four
                    ' commas.
                    writer.Write(column.HeaderText & ",")
                Next
                writer.WriteLine()
                'データ行書き込み
                For Each row As DataGridViewRow In DataGridView33.Rows
                    If Not row.IsNewRow Then
                        Dim columnCount As Integer = row.Cells.Count
                        For i As Integer = 0 To columnCount - 1
                            ' The last column holds the bar, which is exported as '#' repeated to
                            ' the bar's length, so ten blocks become ten '#'; an empty cell gives
                            ' an empty field.
                            Dim cellValue As String = If(i = columnCount - 1,
                            New String("#"c, If(row.Cells(i).Value?.ToString()?.Length, 0)),
                            row.Cells(i).Value?.ToString())
                            ' Unlike the header line, data lines get commas only between cells,
                            ' with no trailing comma.
                            writer.Write(cellValue & (If(i < columnCount - 1, ",", "")))
                        Next
                        writer.WriteLine()
                    End If
                Next
            End Using
            MessageBox.Show($"CSVファイルが作成されました:{Environment.NewLine}{filePath}")

        End If
    End Sub

    Private Sub Button31_Click(sender As Object, e As EventArgs) Handles Button31.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Rebuilds the yearly grid as one item column, twelve month columns and a total column. It
    ''' holds rows for expense items, the expense total, income items, carry-over, income total and
    ''' balance. The row count comes from himoku.csv in the application base directory: each line
    ''' with a second field counts, '-' as expense and any other value as income.
    ''' </summary>
    Private Sub DataGridView41Sakusei()
        '年間集計(DataGridView41)項目列数作成
        'DataGridView41の項目数をカウント
        Dim filePath As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "himoku.csv")
        ' ReadAllLines throws if himoku.csv is missing, which also stops the year handler and the
        ' tab switch that call this method.
        Dim lines As String() = System.IO.File.ReadAllLines(filePath)
        Dim count1 As Integer = 0  '支出項目の数
        Dim count2 As Integer = 0  '収入項目の数
        For Each line As String In lines
            Dim parts As String() = line.Split(","c) ' カンマで分割
            ' Lines without a comma are ignored; a kind other than '-', including blank, is
            ' counted as income.
            If parts.Length > 1 Then ' 支出ならば+が2行目に入っている
                If parts(1) = "-" Then
                    count1 += 1
                Else
                    count2 += 1
                End If
            End If
        Next

        DataGridView41.Rows.Clear()

        ' Setting ColumnCount to the same value again keeps the existing columns, so repeated
        ' calls only reset headers and widths.
        DataGridView41.ColumnCount = 14
        DataGridView41.Columns(0).HeaderText = ""
        DataGridView41.Columns(1).HeaderText = "１月"
        DataGridView41.Columns(2).HeaderText = "２月"
        DataGridView41.Columns(3).HeaderText = "３月"
        DataGridView41.Columns(4).HeaderText = "４月"
        DataGridView41.Columns(5).HeaderText = "５月"
        DataGridView41.Columns(6).HeaderText = "６月"
        DataGridView41.Columns(7).HeaderText = "７月"
        DataGridView41.Columns(8).HeaderText = "８月"
        DataGridView41.Columns(9).HeaderText = "９月"
        DataGridView41.Columns(10).HeaderText = "１０月"
        DataGridView41.Columns(11).HeaderText = "１１月"
        DataGridView41.Columns(12).HeaderText = "１２月"
        DataGridView41.Columns(13).HeaderText = "合計金額"
        ' Widths are reset to their 96-DPI values on every call before the scaling at the end, so
        ' repeated calls do not compound the scaling.
        DataGridView41.Columns(0).Width = 72
        DataGridView41.Columns(1).Width = 56
        DataGridView41.Columns(2).Width = 56
        DataGridView41.Columns(3).Width = 56
        DataGridView41.Columns(4).Width = 56
        DataGridView41.Columns(5).Width = 56
        DataGridView41.Columns(6).Width = 56
        DataGridView41.Columns(7).Width = 56
        DataGridView41.Columns(8).Width = 56
        DataGridView41.Columns(9).Width = 56
        DataGridView41.Columns(10).Width = 56
        DataGridView41.Columns(11).Width = 56
        DataGridView41.Columns(12).Width = 56
        DataGridView41.Columns(13).Width = 65
        '行数決定
        DataGridView41.Rows.Add(count1 + count2 + 8)

        '0列の作成
        Dim ff2 As Integer = 0
        Dim di As Object '費目
        Dim sy As Object '金額区分

        ' Names come from the himoku table while the row count came from himoku.csv; the layout
        ' fits only as long as both list the same entries.
        For di1 = 0 To himokuSu - 1
            di = himoku(di1, 0) '費目
            sy = himoku(di1, 1) '金額区分
            If sy = "-" Then
                DataGridView41.Rows(ff2).Cells(0).Value = di
                ff2 += 1
            End If
        Next

        ' With e expense and i income entries, expense names fill rows 0 to e-1 and the expense
        ' total is row e. Income starts at e+2, carry-over is at e+2+i, the income total at e+3+i
        ' and the balance at e+5+i, all inside the e+i+8 rows added above.
        DataGridView41.Rows(ff2).Cells(0).Value = "支出合計"
        ff2 += 2
        '収入の作成
        For di1 = 0 To himokuSu - 1
            di = himoku(di1, 0) '費目
            sy = himoku(di1, 1) '金額区分
            If sy = "+" Then
                DataGridView41.Rows(ff2).Cells(0).Value = di
                ff2 += 1
            End If
        Next
        DataGridView41.Rows(ff2).Cells(0).Value = "前月繰越"
        DataGridView41.Rows(ff2 + 1).Cells(0).Value = "収入合計"
        DataGridView41.Rows(ff2 + 3).Cells(0).Value = "残　　高"

        'スタイル
        For i As Integer = 1 To 13
            ' The '#,0' format shows 123456 as 123,456 in every month column and in the total
            ' column.
            Dim style = DataGridView41.Columns(i).DefaultCellStyle
            style.Alignment = DataGridViewContentAlignment.MiddleRight
            style.Format = "#,0"
        Next

        '画面のDPIに合わせて列幅を調整
        Dim dpix As Single
        Using g As Graphics = Me.CreateGraphics()
            dpix = g.DpiX
        End Using
        ' Widths are designed for 96 DPI; at 144 DPI the scale is 1.5, so a 56-pixel month column
        ' becomes 84.
        Dim scaler As Double = dpix / 96
        For Each column As DataGridViewColumn In DataGridView41.Columns
            column.Width = CInt(column.Width * scaler)
        Next
    End Sub
    ''' <summary>
    ''' Rebuilds the yearly grid for the selected year. It collects that year's month files from
    ''' ListBox31 into ListBox41 and loads each one through DataGridView42. Each file's figures go
    ''' into the column for its month, and every row then gets a twelve-month total in column 13.
    ''' </summary>
    Private Sub ListBox32_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox32.SelectedIndexChanged

        Dim rowCount As Integer
        ' Rebuilding first means a previously shown year leaves no values behind in months the new
        ' year lacks.
        DataGridView41.Rows.Clear()
        DataGridView41Sakusei()

        '選択された項目を取得
        Dim data As String = ListBox32.SelectedItem
        ' A cleared selection gives Nothing, which Visual Basic string comparison treats as equal
        ' to "", so the handler stops and leaves an empty layout.
        If data = "" Then
            Exit Sub

        End If
        ' Button3 takes a non-empty corner header to mean a year has been chosen, and pulls the
        ' digits from it for the file name.
        DataGridView41.Columns(0).HeaderText = data
        '参照リスト件数作成(ListBox41)
        ListBox41.Items.Clear()
        data = data.TrimStart() '文字列データにあるスペースの排除「年」を確実に排除するため
        '選択された年
        Dim year1 As String = data.Substring(0, 4)
        Dim monthFile As String = ""

        For Each item As String In ListBox31.Items
            If item.StartsWith(year1) Then
                ' This relative path is later combined with the startup path, and its fixed
                ' five-character prefix is what the month extraction below counts on.
                monthFile = "Data/" & item & ".csv"
                ListBox41.Items.Add(monthFile)
            End If
        Next

        '合計金額表（DataGridView41)作成
        'データ集計(項目別)のためguri集計用配列
        Dim grouped As New Dictionary(Of String, Integer)

        ' ListBox41 doubles as the list of files to read, so it shows which month files fed the
        ' year.
        For Each item1 In ListBox41.Items
            Dim data2 As String = item1.ToString()
            'CSVファイルを読込//「1行を だ・て・い・ぜ・い,+-,金額,」に分割し、行列番号に格納
            Dim lines As String() = System.IO.File.ReadAllLines(Path.Combine(Application.StartupPath, data2))
            DataSu = lines.Length
            Dim cls() As String
            Dim rowi As Integer = 0
            ' DataGridView42 is cleared for each file, so it holds only the current month while
            ' that month's column is filled.
            DataGridView42.Rows.Clear()

            For Each i As String In lines
                cls = Split(i, ",")
                DataGridView42.Rows.Add()
                DataGridView42.Rows(rowi).Cells(0).Value = cls(2)    '費目
                DataGridView42.Rows(rowi).Cells(1).Value = cls(4)   '
                DataGridView42.Rows(rowi).Cells(2).Value = CInt(cls(5))
                rowi += 1
            Next

            ' Mid takes characters 11 and 12, which are the sixth and seventh characters of the
            ' file name after the five-character Data/ prefix. CInt throws if they are not a
            ' number. The value 1 to 12 is used directly as the column index, since column 0 holds
            ' the names.
            Dim month As Integer = CInt(Mid(data2, 11, 2))

            'DataGridView42の行数のカウント '中断は-1
            Dim f2row As Integer = DataGridView42.Rows.Cast(Of DataGridViewRow)().Count(Function(row) Not row.IsNewRow)

            Dim wa0 As Integer = 0
            Dim wb0 As Integer = 0
            Dim ZenGetuRowsu As Integer = 0
            Dim wb2 As Integer = 0
            Dim wc0 As Integer = 0

            '支出
            For x As Integer = 0 To himokuSu - 1
                Dim wa1 As Integer = 0

                Dim koumoku As Object = himoku(x, 0)
                Dim kubun As Object = himoku(x, 1)
                ' For '+' entries wc0 is decremented here and incremented below, so it advances
                ' only for other entries and follows the row order used for expense names in
                ' DataGridView41Sakusei.
                If kubun = "+" Then
                    wc0 -= 1
                Else

                    'DataGridView42の項目：koumoku と)金額の項目が：kubunの場合
                    For j As Integer = 0 To f2row - 1
                        If DataGridView42.Rows(j).Cells(0).Value = koumoku And DataGridView42.Rows(j).Cells(1).Value = "-" Then
                            wa1 += DataGridView42.Rows(j).Cells(2).Value

                        End If
                    Next

                    If kubun = "-" And Not String.IsNullOrEmpty(koumoku) Then '項目が空欄（null）でなければ
                        DataGridView41.Rows(wc0).Cells(month).Value = wa1
                        ' wb2 counts written expense items, so after the loop it equals the
                        ' expense-total row index e.
                        wb2 += 1
                    End If
                End If
                wc0 += 1
            Next
            '支出合計
            For j As Integer = 0 To f2row - 1
                If DataGridView42.Rows(j).Cells(1).Value = "-" Then
                    wa0 += DataGridView42.Rows(j).Cells(2).Value
                End If
            Next
            ' With five expense items, this month's expense total goes to row 5.
            DataGridView41.Rows(wb2).Cells(month).Value = wa0
            '収入
            For x As Integer = 0 To himokuSu - 1
                Dim wb1 As Integer = 0
                Dim koumoku As Object = himoku(x, 0)
                Dim kubun As Object = himoku(x, 1)
                'DataGridView42の項目：koumoku と）金額の項目が：kubunの場合
                For j As Integer = 1 To f2row - 1
                    If DataGridView42.Rows(j).Cells(0).Value = koumoku And DataGridView42.Rows(j).Cells(1).Value = "+" Then
                        wb1 += DataGridView42.Rows(j).Cells(2).Value
                    End If
                Next

                If kubun = "+" And Not String.IsNullOrEmpty(koumoku) Then
                    ' Income rows start two below the expense total, matching the blank row in the
                    ' layout; ZenGetuRowsu counts income rows written so far.
                    DataGridView41.Rows(wb2 + ZenGetuRowsu + 2).Cells(month).Value = wb1
                    ZenGetuRowsu += 1
                End If
            Next

            '前月繰越
            'DataGridView42.Rows(初行を選択).Cells(2).Value(金額)
            DataGridView41.Rows(wb2 + ZenGetuRowsu + 2).Cells(month).Value = DataGridView42.Rows(0).Cells(2).Value

            '収入合計
            For j As Integer = 0 To f2row - 1
                If DataGridView42.Rows(j).Cells(1).Value = "+" Then
                    wb0 += DataGridView42.Rows(j).Cells(2).Value
                End If
            Next
            ' The income total is one row under the carry-over and the balance two rows lower, the
            ' same offsets as in the monthly report.
            DataGridView41.Rows(wb2 + ZenGetuRowsu + 3).Cells(month).Value = wb0

            '残高
            DataGridView41.Rows(wb2 + ZenGetuRowsu + 5).Cells(month).Value = wb0 - wa0

        Next

        '各行の合計金額
        For Each row As DataGridViewRow In DataGridView41.Rows

            ' Sums months 1 to 12 for every row. A row with no numeric month value, such as a
            ' spacer row, gets no total instead of 0.
            If Not row.IsNewRow Then
                Dim rowSum As Decimal = 0
                Dim hasNumericValue As Boolean = False

                For col As Integer = 1 To 12
                    Dim cellValue = row.Cells(col).Value
                    ' IsNumeric accepts the Integer values written above and the check skips
                    ' Nothing, so a year with missing months still sums.
                    If cellValue IsNot Nothing AndAlso IsNumeric(cellValue) Then
                        rowSum += Convert.ToDecimal(cellValue)
                        hasNumericValue = True
                    End If
                Next

                If hasNumericValue Then
                    row.Cells(13).Value = rowSum
                End If

            End If

        Next

        '行見出しの背景（太字）
        rowCount = DataGridView41.Rows.Count
        ' One bold font, derived from the grid's default, is shared by every cell in the item
        ' column.
        Dim boldFont As New Font(DataGridView41.DefaultCellStyle.Font, FontStyle.Bold)
        Try
            For i As Integer = 0 To rowCount - 1
                DataGridView41.Rows(i).Cells(0).Style.Font = boldFont
            Next
        Catch ex As Exception
        End Try

        DataGridView41.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


    End Sub

    ''' <summary>
    ''' Exports the yearly grid as "&lt;year&gt;年 年間集計.csv" to Documents in Shift-JIS. The check
    ''' works because DataGridView41Sakusei leaves the corner header empty and only the year handler
    ''' fills it.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If DataGridView41.Columns(0).HeaderText = "" Then
            MessageBox.Show("作成する年を選択して下さい")
        Else
            '全てのエンコーディングを登録
            System.Text.Encoding.RegisterProvider(System.Text.CodePagesEncodingProvider.Instance)
            'DataGridView上のデータ読み込み
            Dim year As String = Regex.Replace(DataGridView41.Columns(0).HeaderText, "[^\d]", "")
            Dim documentsPath As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            ' The year is the corner header with every non-digit character removed by the Regex
            ' above.
            Dim fileName As String = year & "年 年間集計.csv"
            Dim filePath As String = Path.Combine(documentsPath, fileName)
            Using writer As New StreamWriter(filePath, False, Encoding.GetEncoding("Shift-JIS"))

                '列名
                For Each column As DataGridViewColumn In DataGridView41.Columns
                    ' Every header and every cell is followed by a comma, so each line ends with
                    ' one; empty cells become empty fields, which keeps all 14 columns aligned.
                    writer.Write(column.HeaderText & ",")
                Next
                writer.WriteLine()

                'データ行書き込み
                '行
                For Each row As DataGridViewRow In DataGridView41.Rows
                    ' 行内のすべてのセルを順次処理
                    For Each cell As DataGridViewCell In row.Cells
                        ' セルの値をカンマ区切りでファイルに書き込み
                        writer.Write(cell.Value?.ToString() & ",")
                    Next

                    writer.WriteLine()
                Next
            End Using
            MessageBox.Show($"CSVファイルが作成されました:{Environment.NewLine}{filePath}")
        End If
    End Sub

    Private Sub Button41_Click(sender As Object, e As EventArgs) Handles Button41.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Rebuilds a page's layout each time it is selected. Returning to the year page clears the
    ''' figures shown before, and the search page resets its mode and year-month lists.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        ' TabControl1 で選択されたタブページを取得

        If TabControl1.SelectedTab Is TabPage2 Then
            ' タブページ2が選択された場合の処理イベント　年間集計で実行

            TabControl1.SelectedIndex = 1
            DataGridView41Sakusei()

        ElseIf TabControl1.SelectedTab Is TabPage3 Then
            ' タブページ3が選択された場合の処理　検索で実行

            TabControl1.SelectedIndex = 2
            DataGridView51Sakusei()

        End If
    End Sub

    ''' <summary>
    ''' Lays out the eight-column search grid, scales it for DPI, and fills ComboBox1 and ComboBox2
    ''' with Data file names for range search. Column 0 receives the source file name and columns 1
    ''' to 7 the CSV fields in order. The sign field at index 4 therefore lands in hidden column 5,
    ''' and the amount at index 5 in column 6.
    ''' </summary>
    Private Sub DataGridView51Sakusei()
        '(DataGridView51)タイトルの書き込み
        RadioButton1.Checked = True

        ' ColumnCount stays 8 across calls and widths are reset before scaling, so revisiting the
        ' tab does not widen the columns.
        DataGridView51.ColumnCount = 8

        DataGridView51.Columns(0).HeaderText = "年  月"
        DataGridView51.Columns(1).HeaderText = "日"
        DataGridView51.Columns(2).HeaderText = "曜"
        DataGridView51.Columns(3).HeaderText = "費　目"
        DataGridView51.Columns(4).HeaderText = "内　訳"
        DataGridView51.Columns(5).HeaderText = "収支"
        DataGridView51.Columns(6).HeaderText = "金　額"
        DataGridView51.Columns(7).HeaderText = "備　考"

        ' 列幅を調整
        DataGridView51.Columns(0).Width = 80
        DataGridView51.Columns(1).Width = 40
        DataGridView51.Columns(2).Width = 40
        DataGridView51.Columns(3).Width = 110
        DataGridView51.Columns(4).Width = 110
        DataGridView51.Columns(5).Width = 40
        DataGridView51.Columns(6).Width = 80
        DataGridView51.Columns(7).Width = 140
        ' Column 5 still holds each hit's sign value even though it is not displayed.
        DataGridView51.Columns(5).Visible = False '非表示
        DataGridView51.Columns(6).DefaultCellStyle.Format = "#,0"
        'ヘッダー中央寄せ
        DataGridView51.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        '画面のDPIに合わせて列幅を調整
        Dim dpix As Single
        Using g As Graphics = Me.CreateGraphics()
            dpix = g.DpiX
        End Using
        Dim scaler As Double = dpix / 96
        For Each column As DataGridViewColumn In DataGridView51.Columns
            column.Width = CInt(column.Width * scaler)
        Next

        '年月をComboBox1 ,ComboBox2にセット
        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()
        Dim dataFolderPath As String = Path.Combine(Application.StartupPath, "Data")
        If Directory.Exists(dataFolderPath) Then
            ' Unlike Load, no .csv filter is applied here, so every file in Data except
            ' Zandaka.csv appears in the range lists.
            For Each filePath As String In Directory.GetFiles(dataFolderPath)
                Dim fileNameWithoutExtension As String = Path.GetFileNameWithoutExtension(filePath)
                Dim fileName As String = Path.GetFileName(filePath)
                If fileName = "Zandaka.csv" Then Continue For

                ComboBox1.Items.Add(fileNameWithoutExtension)
                ComboBox2.Items.Add(fileNameWithoutExtension)
            Next
        Else
            MessageBox.Show("Dataフォルダが見つかりません。")
        End If

        ' ComboBox1の内容を一時的なList<String>に格納
        Dim itemsList As List(Of String) = ComboBox1.Items.Cast(Of String)().ToList()

        ' ComboBox1の内容をクリア
        ComboBox1.Items.Clear()

        itemsList.Reverse() ' 昇順でソートしているため反転

        ' 反転したListを再びComboBox1に追加
        ComboBox1.Items.AddRange(itemsList.ToArray())
        ' ComboBox2の内容を一時的なList<String>に格納
        Dim itemsList1 As List(Of String) = ComboBox2.Items.Cast(Of String)().ToList()

        ' ComboBox2の内容をクリア
        ComboBox2.Items.Clear()

        itemsList1.Reverse() ' 昇順でソートしているため反転

        ' 反転したListをComboBox2に追加
        ComboBox2.Items.AddRange(itemsList.ToArray())

    End Sub

    ''' <summary>
    ''' Shows the from/to pickers and their labels only while range search is selected.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton2.Checked Then
            ComboBox1.Visible = True
            ComboBox2.Visible = True
            Label41.Visible = True
            Label52.Visible = True
            Label53.Visible = True
        Else
            ComboBox1.Visible = False
            ComboBox2.Visible = False
            Label41.Visible = False
            Label52.Visible = False
            Label53.Visible = False

        End If
    End Sub

    ''' <summary>
    ''' Finds every line in the Data CSV files, except Zandaka.csv, that contains the keyword as a
    ''' plain substring. In range mode it then drops rows outside the chosen year-months. Count,
    ''' sum, maximum, minimum and average of column 6 go to the labels. The range check runs after
    ''' loading, comparing each row's file name with the combo texts as strings.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        If TextBox51.Text = "" Then
            MessageBox.Show("検索ワードが入っていません")
            Exit Sub
        ElseIf RadioButton1.Checked Then
            ' In keyword-only mode the pickers are cleared, so a later switch to range mode starts
            ' empty and hits the blank check.
            ComboBox1.Text = ""
            ComboBox1.SelectedIndex = -1
            ComboBox2.Text = ""
            ComboBox2.SelectedIndex = -1
        End If

        ' Labels are reset first so a failed search does not leave the previous results on screen.
        Label61.Text = "　　　件"
        Label62.Text = "　　　円"
        Label63.Text = "　　　円"
        Label64.Text = "　　　円"
        Label65.Text = "　　　円"

        Dim hitCount As Integer = 0
        Dim dataFolderPath As String = Path.Combine(Application.StartupPath, "Data")
        Dim keyword As String = TextBox51.Text


        '(DataGridView51)内容の中の検索ワードを含む行を表示
        DataGridView51.Rows.Clear()
        Dim maxAmount As Integer
        Dim average As Double
        Dim minAmount As Integer
        Dim maxRows As IEnumerable(Of DataGridViewRow)
        Dim minRows As IEnumerable(Of DataGridViewRow)
        Dim rowKin As IEnumerable(Of DataGridViewRow)

        For Each filePath In Directory.GetFiles(dataFolderPath, "*.csv")

            Dim yearMonth As String = Path.GetFileNameWithoutExtension(filePath)
            If Path.GetFileName(filePath) = "Zandaka.csv" Then Continue For

            Using stream As New StreamReader(filePath)

                While Not stream.EndOfStream
                    Dim line As String = stream.ReadLine()

                    ' Contains is case-sensitive and checks the whole line, amount included, so a
                    ' keyword of 500 also matches a line whose amount is 1500.
                    If line.Contains(keyword) Then
                        Dim rowData As String() = line.Split(","c)
                        ' The file name becomes column 0, and Rows.Add fills cells in order, so
                        ' the line's fields occupy column 1 onward.
                        Dim rowArray As String() = New String() {yearMonth}.Concat(rowData).ToArray()
                        DataGridView51.Rows.Add(rowArray)
                        hitCount += 1

                    End If

                End While
            End Using
        Next


        '入力した語尾が見当たらないならば終了
        If hitCount = 0 Then
            MessageBox.Show("「" & keyword & "」に該当するデータは見つかりませんでした。" & vbCrLf &
               "別の検索ワードで検索してみてください。")
            Exit Sub
        End If

        DataGridView51.Columns(5).Visible = False
        DataGridView51.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView51.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView51.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView51.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        'エラー処理
        If RadioButton2.Checked Then
            ' Range mode needs both ends. Since this check runs after loading, the grid is cleared
            ' again before returning.
            If ComboBox1.Text = "" Or ComboBox2.Text = "" Then
                DataGridView51.Rows.Clear()
                MessageBox.Show("「から」または「まで」が空白です。")
                Exit Sub
            End If
        End If

        If RadioButton2.Checked Then
            ' String.Compare orders the names as text, so this from-to check matches date order
            ' only when the names share a year-first format of fixed width.
            If String.Compare(ComboBox1.Text, ComboBox2.Text) > 0 Then
                DataGridView51.Rows.Clear()
                MessageBox.Show("「から」の所には「まで」と同じ年月か、" & vbCrLf &
                           "それより以前の年月を選択して下さい。")
                Exit Sub
            End If
        End If

        '行数の取得
        If DataGridView51.Rows.Count = 0 Then
            MessageBox.Show("「" & keyword & "」に該当するデータは見つかりませんでした。" & vbCrLf &
              "別の検索ワードで検索してみてください。")
        ElseIf DataGridView51.Rows.Count = 1 AndAlso DataGridView51.Rows(0).IsNewRow Then
            MessageBox.Show("「" & keyword & "」に該当するデータは見つかりませんでした。" & vbCrLf &
              "別の検索ワードで検索してみてください。")
        Else

            '範囲検索の場合
            If RadioButton2.Checked Then
                ' ComboBox1で指定された値より前の日付を対象とする行をすべて削除
                Dim comboBox1Value As String = ComboBox1.Text
                ' Rows are removed in place: the index advances only when a row is kept, because
                ' RemoveAt shifts the next row into the current position.
                Dim rowIndex As Integer = 0
                While rowIndex < DataGridView51.Rows.Count
                    Dim yearValue As Object = DataGridView51.Rows(rowIndex).Cells(0).Value
                    If yearValue IsNot Nothing AndAlso String.Compare(yearValue.ToString(), comboBox1Value) < 0 Then
                        DataGridView51.Rows.RemoveAt(rowIndex)
                    Else
                        rowIndex += 1
                    End If
                End While

                ' ComboBox2で指定された値より後の日付を対象とする行をすべて削除
                Dim comboBox2Value As String = ComboBox2.Text
                ' Going backwards lets RemoveAt run without skipping the row that follows a
                ' removed one.
                For i As Integer = DataGridView51.Rows.Count - 1 To 0 Step -1
                    Dim yearValue As Object = DataGridView51.Rows(i).Cells(0).Value
                    If yearValue IsNot Nothing AndAlso String.Compare(yearValue.ToString(), comboBox2Value) > 0 Then
                        DataGridView51.Rows.RemoveAt(i)
                    End If
                Next
            End If


            ' Counts rows that are not the new-row placeholder and have at least one non-blank
            ' cell.
            Label61.Text = (DataGridView51.Rows.
                Cast(Of DataGridViewRow)().
                Count(Function(row) Not row.IsNewRow AndAlso
                        row.Cells.Cast(Of DataGridViewCell)().
                        Any(Function(cell) Not String.IsNullOrWhiteSpace(cell.Value?.ToString())))) & "件"


            ' 合計金額
            Dim sum1 As Decimal = 0
            For Each row As DataGridViewRow In DataGridView51.Rows
                Dim cellValue As Object = row.Cells(6).Value ' 列7の値を取得
                If Not row.IsNewRow AndAlso Not String.IsNullOrWhiteSpace(cellValue?.ToString()) Then
                    ' Convert.ToDecimal throws if a non-blank amount in column 6 is not a number.
                    sum1 += Convert.ToDecimal(cellValue)
                End If
            Next
            Label62.Text = sum1.ToString("#,##0") & "円"
            maxAmount = 0
            ' maxRows, minRows and rowKin use the same filter, rows with a numeric amount. When
            ' none remain, the search ends with the not-found message after the count and sum are
            ' already shown.
            maxRows = DataGridView51.Rows.Cast(Of DataGridViewRow)() _
                .Where(Function(row) Not row.IsNewRow AndAlso IsNumeric(row.Cells(6).Value))

            If maxRows.Any() Then
                maxAmount = maxRows.Max(Function(row) Convert.ToInt32(row.Cells(6).Value))
            Else
                MessageBox.Show("「" & keyword & "」に該当するデータは見つかりませんでした。" & vbCrLf &
                    "別の検索ワードで検索してみてください。")
                Exit Sub
            End If


            Label63.Text = maxAmount.ToString("#,##0") & "円"

            minRows = DataGridView51.Rows.Cast(Of DataGridViewRow)() _
              .Where(Function(row) Not row.IsNewRow AndAlso IsNumeric(row.Cells(6).Value))
            minAmount = minRows.Min(Function(row) Convert.ToInt32(row.Cells(6).Value))
            Label64.Text = minAmount.ToString("#,##0") & "円"

            rowKin = DataGridView51.Rows.Cast(Of DataGridViewRow)() _
              .Where(Function(row) Not row.IsNewRow AndAlso IsNumeric(row.Cells(6).Value))
            ' For amounts 1000, 2000 and 4000 the average is 2333.33, which the '#,##0' format
            ' shows as 2,333.
            average = rowKin.Average(Function(row) Convert.ToDouble(row.Cells(6).Value))
            Label65.Text = average.ToString("#,##0") & "円"

        End If
    End Sub

    ''' <summary>
    ''' Shows column 6 with thousands separators, so 12500 appears as 12,500. The stored value is
    ''' left unchanged, so the sums above still read the raw amount.
    ''' </summary>
    Private Sub DataGridView51_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DataGridView51.CellFormatting
        '(DataGridView51)の書式設定
        If e.ColumnIndex = 6 AndAlso IsNumeric(e.Value) Then
            e.Value = Format(Convert.ToDecimal(e.Value), "#,##0")
            e.FormattingApplied = True
        End If

    End Sub

End Class
