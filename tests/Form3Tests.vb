' Form3 と Module1 のテスト: 実際の Form3 を Xvfb 上で表示し、コントロールを操作する。
' 出力フォルダで実行する（Data/ と himoku.csv をそこに書く）。
Module Form3Tests
    ''' <summary>
    ''' Counts tests whose action returned normally; Run adds to it, and Main prints it and uses it
    ''' for the exit code.
    ''' </summary>
    Private passed As Integer
    ''' <summary>
    ''' Counts tests that threw any exception; a nonzero value makes Main return 1.
    ''' </summary>
    Private failed As Integer
    ''' <summary>
    ''' Form3 writes its CSV exports into the user's Documents folder, so the expected file paths
    ''' are built from it.
    ''' </summary>
    Private ReadOnly Documents As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
    Private ReadOnly MonthCsv As String = Path.Combine(Documents, "2024年03月月間集計.csv")
    Private ReadOnly YearCsv As String = Path.Combine(Documents, "2024年 年間集計.csv")
    ''' <summary>
    ''' The exported CSV files are read back with this encoding, so the Japanese labels compare
    ''' correctly.
    ''' </summary>
    Private ReadOnly ShiftJis As Encoding = Encoding.GetEncoding("Shift-JIS")

    Function Main() As Integer
        ' Every fixture path below is relative, so the working directory is set to the folder
        ' holding the executable first.
        Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory)
        ' 区分のない行と空行は項目に数えない
        File.WriteAllText("himoku.csv", "食費,-" & vbLf & "交通費,-" & vbLf & "メモ" & vbLf & "娯楽費,-" & vbLf & "給料,+" & vbLf & "臨時収入,+" & vbLf & vbLf)
        Directory.CreateDirectory("Data")
        ' March fixture: 食費 is 1200+1800=3000 and 交通費 is 1000, so expenses are 4000. Income is
        ' 200000 plus the 10000 carry-over, which gives 210000 and a balance of 206000.
        File.WriteAllText("Data/2024-03.csv", "1,金,前月繰越,,+,10000," & vbLf & "5,火,食費,昼食,-,1200,ランチ" & vbLf &
                          "8,金,食費,夕食,-,1800," & vbLf & "10,日,交通費,電車,-,1000," & vbLf & "25,月,給料,3月分,+,200000," & vbLf)
        ' January sits in the same year as March, so the yearly grid can be checked with two
        ' filled month columns.
        File.WriteAllText("Data/2024-01.csv", "1,月,前月繰越,,+,5000," & vbLf & "7,日,食費,外食,-,3000," & vbLf & "25,木,給料,1月分,+,100000," & vbLf)
        ' December 2023 belongs to a different year and sorts after the 2024 months, so it checks
        ' both the year split and the newest-first order.
        File.WriteAllText("Data/2023-12.csv", "1,金,前月繰越,,+,1000," & vbLf & "3,日,食費,パン,-,999," & vbLf & "25,月,給料,12月分,+,50000," & vbLf)
        ' The figure matches the balance worked out from the March fixture.
        File.WriteAllText("Data/Zandaka.csv", "206000" & vbLf)

        ' The tests share the fixtures written above. Any test that moves or adds data files puts
        ' them back in its own Finally block.
        Run("start: Sub Main loads himoku.csv and opens Form3 listing months newest first and each year once", AddressOf StartsFromMain)
        Run("start: without a Data folder the message shows and nothing is listed", AddressOf StartWithoutDataFolder)
        Run("monthly totals: sums, shares and bars per category, totals, carry-over and balance", AddressOf MonthlyTotals)
        Run("monthly totals: a month with no income or a negative carry-over still shows", AddressOf MonthlyTotalsNoIncomeOrDeficit)
        Run("monthly CSV: Shift-JIS file in Documents with the grid's figures; none without a month", AddressOf MonthlyCsv)
        Run("yearly totals: months in their columns, 合計金額 sums them, other years left out", AddressOf YearlyTotals)
        Run("yearly CSV: file with header row; none without a year", AddressOf YearlyCsv)
        Run("keyword search: rows, count, sum, highest, lowest, average", AddressOf KeywordSearch)
        Run("keyword search: an empty word and a word with no match give their messages", AddressOf KeywordSearchErrors)
        Run("range search: only months between から and まで; blank end and reversed range refused", AddressOf RangeSearch)
        Run("閉じる closes the window", AddressOf CloseButton)

        Console.WriteLine($"{passed} passed, {failed} failed")
        Return If(failed = 0, 0, 1)
    End Function

    ''' <summary>
    ''' A failure is reported with the full exception text and does not stop the remaining tests.
    ''' </summary>
    Private Sub Run(name As String, test As Action)
        Try
            test()
            passed += 1
            Console.WriteLine("PASS " & name)
        Catch ex As Exception
            failed += 1
            Console.WriteLine("FAIL " & name & Environment.NewLine & ex.ToString())
        Finally
            ' The open forms are copied to a list first, because disposing a form removes it from
            ' Application.OpenForms during the loop.
            For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                f.Dispose()
            Next
            ' File.Delete does nothing when the file is absent, so this cleanup also runs after
            ' tests that never export.
            File.Delete(MonthCsv)
            File.Delete(YearCsv)
        End Try
    End Sub

    ''' <summary>プログラムの起動と同じく項目を読み込んでから Form3 を表示する。</summary>
    Private Function Open() As Form3
        HimokuYomikomi()
        ' Form3 reads the category table filled by HimokuYomikomi, so the call order matters.
        Dim f As New Form3()
        f.Show()
        ' Pumps pending messages so the newly shown form has settled before a test reads its
        ' controls.
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>act の間に開いたモーダルなメッセージを閉じ、その文面を返す。</summary>
    Private Function Dialogs(act As Action) As List(Of String)
        Dim seen As New List(Of String)
        ' The Tick handler only runs while a message loop is pumping, which happens inside the
        ' modal dialog's own loop while act is blocked.
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub()
                                    For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(o) o.Modal).ToList()
                                        Dim text = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                        ' When the dialog form has a private msgbox_text field,
                                        ' that field is taken as the message; otherwise the window
                                        ' caption is recorded.
                                        seen.Add(If(text Is Nothing, f.Text, CStr(text.GetValue(f))))
                                        f.Close()
                                    Next
                                End Sub
        closer.Start()
        Try
            act()
        Finally
            ' The timer is disposed even when act throws, so no stray closer is left for the next
            ' test.
            closer.Dispose()
        End Try
        ' An empty list means act opened no modal dialog.
        Return seen
    End Function

    Private Function Row(grid As DataGridView, label As String) As DataGridViewRow
        ' Single throws when the label is missing or appears twice. Appending "" turns an empty
        ' cell into a string, and Trim drops the indentation the grids put before labels.
        Return grid.Rows.Cast(Of DataGridViewRow)().Single(Function(r) (r.Cells(0).Value & "").ToString().Trim() = label)
    End Function

    ''' <summary>
    ''' Arguments come in pairs of column and amount, such as 1, 3000, 13, 6000. CInt turns an empty
    ''' cell into 0, so an expected 0 also matches a blank cell.
    ''' </summary>
    Private Sub AssertAmounts(grid As DataGridView, label As String, ParamArray columnsAndAmounts() As Integer)
        Dim r = Row(grid, label)
        For i As Integer = 0 To columnsAndAmounts.Length - 1 Step 2
            Assert.Equal(columnsAndAmounts(i + 1), CInt(r.Cells(columnsAndAmounts(i)).Value))
        Next
    End Sub

    ''' <summary>
    ''' Column 2 holds the share text and column 3 the bar. The expected block counts equal the
    ''' share times 40, rounded: 95.2% gives 38 and 4.8% gives 2.
    ''' </summary>
    Private Sub AssertShare(grid As DataGridView, label As String, share As String, blocks As Integer)
        Dim r = Row(grid, label)
        Assert.Equal(share, r.Cells(2).Value)
        Assert.Equal(New String("█"c, blocks), r.Cells(3).Value)
    End Sub

    Private Sub StartsFromMain()
        Dim months As String() = Nothing, years As String() = Nothing
        Dim title As String = Nothing
        ' The probe catches Form3 while Main is running its message loop. It copies the lists and
        ' caption, then closes the form so the call can return.
        Dim probe As New Timer With {.Interval = 200}
        AddHandler probe.Tick, Sub()
                                   Dim f = Application.OpenForms.OfType(Of Form3)().FirstOrDefault()
                                   If f Is Nothing Then Return
                                   probe.Stop()
                                   months = f.ListBox31.Items.Cast(Of String)().ToArray()
                                   years = f.ListBox32.Items.Cast(Of String)().ToArray()
                                   title = f.Text
                                   f.Close()
                               End Sub
        probe.Start()
        Module1.Main()
        probe.Dispose()
        Assert.Equal("集計・検索", title)
        ' The categories file has six lines with a sign, but メモ has none and the blank lines are
        ' skipped, so five remain and 娯楽費 moves up to index 2.
        Assert.Equal(5, himokuSu)
        Assert.Equal({"食費", "-"}, {himoku(0, 0), himoku(0, 1)})
        Assert.Equal({"娯楽費", "-"}, {himoku(2, 0), himoku(2, 1)})
        Assert.Equal({"2024-03", "2024-01", "2023-12"}, months)
        Assert.Equal({"2024", "2023"}, years)

        ' 別のフォルダから起動しても背景画像と月の一覧は実行ファイルの横から読む
        Directory.SetCurrentDirectory(Path.GetTempPath())
        Try
            Dim f = Open()
            Assert.NotNull(f.TabPage1.BackgroundImage)
            Assert.Equal({"2024-03", "2024-01", "2023-12"}, f.ListBox31.Items.Cast(Of String)().ToArray())
        Finally
            ' Later tests depend on relative paths, so the original working directory must be
            ' restored.
            Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory)
        End Try
    End Sub

    Private Sub StartWithoutDataFolder()
        ' The folder is moved aside rather than deleted, so the Finally block can restore the
        ' fixtures for later tests.
        Directory.Move("Data", "Data.off")
        Try
            Dim f As Form3 = Nothing
            Assert.Equal({"Dataフォルダが見つかりません。"}, Dialogs(Sub() f = Open()))
            Assert.Empty(f.ListBox31.Items)
            Assert.Empty(f.ListBox32.Items)
        Finally
            Directory.Move("Data.off", "Data")
        End Try
    End Sub

    Private Sub MonthlyTotals()
        Dim f = Open()
        f.ListBox31.SelectedItem = "2024-03"
        Dim g = f.DataGridView33
        ' Row 1 carries the heading for the selected month.
        Assert.Equal(" 2024年03月", g.Rows(1).Cells(0).Value)
        ' Setting SelectedItem alone refills the grid. Expense shares are taken against the
        ' expense total, so 3000 of 4000 is 75.0%.
        AssertAmounts(g, "食費", 1, 3000)
        AssertShare(g, "食費", "75.0%", 30)
        AssertAmounts(g, "交通費", 1, 1000)
        AssertShare(g, "交通費", "25.0%", 10)
        AssertAmounts(g, "娯楽費", 1, 0)
        AssertShare(g, "娯楽費", "0.0%", 0)
        AssertAmounts(g, "支出合計", 1, 4000)
        AssertAmounts(g, "給料", 1, 200000)
        ' Income shares are taken against the income total, so 200000 of 210000 is 95.2%.
        AssertShare(g, "給料", "95.2%", 38)
        AssertAmounts(g, "臨時収入", 1, 0)
        AssertAmounts(g, "前月繰越", 1, 10000)
        AssertShare(g, "前月繰越", "4.8%", 2)
        AssertAmounts(g, "収入合計", 1, 210000)
        AssertAmounts(g, "残　　高", 1, 206000)
        ' 支出の項目、支出合計、収入の見出しと項目、前月繰越、収入合計、残高の順
        Assert.True(Row(g, "娯楽費").Index < Row(g, "支出合計").Index)
        Assert.True(Row(g, "支出合計").Index < Row(g, "収　　入").Index)
        Assert.True(Row(g, "臨時収入").Index < Row(g, "前月繰越").Index)
        Assert.True(Row(g, "収入合計").Index < Row(g, "残　　高").Index)
    End Sub

    Private Sub MonthlyTotalsNoIncomeOrDeficit()
        Dim files = {"Data/2022-01.csv", "Data/2022-02.csv", "Data/2022-03.csv"}
        ' The files are written before Open, so Form3 lists them when it starts.
        File.WriteAllText(files(0), "1,土,前月繰越,,+,0," & vbLf & "3,月,食費,パン,-,500," & vbLf)
        File.WriteAllText(files(1), "1,火,前月繰越,,+,-3000," & vbLf & "25,金,給料,2月分,+,100000," & vbLf)
        File.WriteAllText(files(2), "1,火,前月繰越,,+,-3000," & vbLf & "25,金,給料,3月分,+,1000," & vbLf)
        Try
            Dim f = Open()
            Dim g = f.DataGridView33
            ' 収入合計が 0: 割合と棒は出さない
            f.ListBox31.SelectedItem = "2022-01"
            ' For 2022-01, the 500 of food is all of the expenses, giving 100.0% and a full
            ' 40-block bar.
            AssertShare(g, "食費", "100.0%", 40)
            AssertAmounts(g, "給料", 1, 0)
            Assert.Null(Row(g, "給料").Cells(2).Value)
            Assert.Null(Row(g, "前月繰越").Cells(3).Value)
            AssertAmounts(g, "収入合計", 1, 0)
            AssertAmounts(g, "残　　高", 1, -500)
            ' 前月繰越がマイナス: 負の割合には棒を出さない
            f.ListBox31.SelectedItem = "2022-02"
            ' For 2022-02, income totals -3000+100000=97000, so the carry-over share is
            ' -3000/97000, about -3.1%.
            AssertShare(g, "前月繰越", "-3.1%", 0)
            AssertAmounts(g, "残　　高", 1, 97000)
            f.ListBox31.SelectedItem = "2022-03"
            ' For 2022-03, income totals -3000+1000=-2000, so the salary share is 1000/-2000, or
            ' -50.0%.
            AssertShare(g, "給料", "-50.0%", 0)
            AssertAmounts(g, "残　　高", 1, -2000)
        Finally
            Array.ForEach(files, AddressOf File.Delete)
        End Try
    End Sub

    Private Sub MonthlyCsv()
        Dim f = Open()
        ' Without a selected month, the click only shows the message and writes no file.
        Assert.Equal({"作成する月を選択して下さい"}, Dialogs(Sub() f.Button2.PerformClick()))
        Assert.False(File.Exists(MonthCsv))

        f.ListBox31.SelectedItem = "2024-03"
        ' On success the click opens exactly one dialog; its wording is not checked.
        Assert.Single(Dialogs(Sub() f.Button2.PerformClick()))
        Dim lines = File.ReadAllLines(MonthCsv, ShiftJis)
        ' The export indents labels with spaces and draws the bar with # rather than █, using the
        ' same count as the grid.
        Assert.Contains("       食費,3000,75.0%," & New String("#"c, 30), lines)
        Assert.Contains("       娯楽費,0,0.0%,", lines)
        ' The total and balance rows keep empty share and bar columns.
        Assert.Contains("　収入合計,210000,,", lines)
        Assert.Contains("　残　　高,206000,,", lines)
    End Sub

    Private Sub YearlyTotals()
        Dim f = Open()
        f.TabControl1.SelectedIndex = 1
        Dim g = f.DataGridView41
        Assert.Equal({"食費", "交通費", "娯楽費", "支出合計", "", "給料", "臨時収入", "前月繰越", "収入合計", "", "残　　高"},
                     g.Rows.Cast(Of DataGridViewRow)().Select(Function(r) (r.Cells(0).Value & "").ToString()).Take(11).ToArray())

        f.ListBox32.SelectedItem = "2024"
        ' Column n holds month n and column 13 holds the year total. For 食費, January 3000 plus
        ' March 3000 gives 6000.
        AssertAmounts(g, "食費", 1, 3000, 3, 3000, 13, 6000)
        AssertAmounts(g, "交通費", 1, 0, 3, 1000, 13, 1000)
        AssertAmounts(g, "支出合計", 1, 3000, 3, 4000, 13, 7000)
        AssertAmounts(g, "給料", 1, 100000, 3, 200000, 13, 300000)
        ' The carry-overs are summed like any other row, 5000+10000=15000. The balance is then
        ' 315000-7000=308000.
        AssertAmounts(g, "前月繰越", 1, 5000, 3, 10000, 13, 15000)
        AssertAmounts(g, "収入合計", 1, 105000, 3, 210000, 13, 315000)
        AssertAmounts(g, "残　　高", 1, 102000, 3, 206000, 13, 308000)
        ' 2023年12月は入らない
        Assert.Null(Row(g, "食費").Cells(12).Value)
        ' February has no data file, so its column stays empty rather than showing 0.
        Assert.Null(Row(g, "食費").Cells(2).Value)
    End Sub

    Private Sub YearlyCsv()
        Dim f = Open()
        f.TabControl1.SelectedIndex = 1
        Assert.Equal({"作成する年を選択して下さい"}, Dialogs(Sub() f.Button3.PerformClick()))
        Assert.False(File.Exists(YearCsv))

        f.ListBox32.SelectedItem = "2024"
        Assert.Single(Dialogs(Sub() f.Button3.PerformClick()))
        Dim lines = File.ReadAllLines(YearCsv, ShiftJis)
        ' The header starts with the year and uses full-width month numbers. Each row ends with a
        ' trailing comma.
        Assert.Equal("2024,１月,２月,３月,４月,５月,６月,７月,８月,９月,１０月,１１月,１２月,合計金額,", lines(0))
        Assert.Contains("食費,3000,,3000,,,,,,,,,,6000,", lines)
    End Sub

    Private Function Search(f As Form3, word As String) As List(Of String)
        f.TextBox51.Text = word
        Return Dialogs(Sub() f.Button8.PerformClick())
    End Function

    Private Function Found(f As Form3) As String()
        Return f.DataGridView51.Rows.Cast(Of DataGridViewRow)().
            Select(Function(r) CStr(r.Cells(0).Value & " " & r.Cells(6).Value)).OrderBy(Function(s) s).ToArray()
    End Function

    Private Sub KeywordSearch()
        Dim f = Open()
        f.TabControl1.SelectedIndex = 2
        Assert.Empty(Search(f, "食費"))
        Assert.Equal({"2023-12 999", "2024-01 3000", "2024-03 1200", "2024-03 1800"}, Found(f))
        ' 999+3000+1200+1800 is 6999 over 4 rows, with a maximum of 3000 and a minimum of 999. The
        ' average of 1749.75 is shown rounded as 1,750円.
        Assert.Equal({"4件", "6,999円", "3,000円", "999円", "1,750円"},
                     {f.Label61.Text, f.Label62.Text, f.Label63.Text, f.Label64.Text, f.Label65.Text})
    End Sub

    Private Sub KeywordSearchErrors()
        Dim f = Open()
        f.TabControl1.SelectedIndex = 2
        Assert.Equal({"検索ワードが入っていません"}, Search(f, ""))
        Dim noMatch = Search(f, "旅行")
        Assert.Single(noMatch)
        Assert.StartsWith("「旅行」に該当するデータは見つかりませんでした。", noMatch(0))
        ' A failed search leaves the result grid empty.
        Assert.Empty(f.DataGridView51.Rows)
    End Sub

    Private Sub RangeSearch()
        Dim f = Open()
        ' A control's Visible only reads True while its tab page is shown, so the search tab is
        ' selected first.
        f.TabControl1.SelectedIndex = 2
        f.RadioButton2.Checked = True
        Assert.True(f.ComboBox1.Visible And f.ComboBox2.Visible And f.Label52.Visible And f.Label53.Visible)

        f.ComboBox1.SelectedItem = "2024-01"
        f.ComboBox2.SelectedItem = "2024-01"
        Assert.Empty(Search(f, "食費"))
        ' With both ends set to 2024-01, only the January 食費 row qualifies.
        Assert.Equal({"2024-01 3000"}, Found(f))
        Assert.Equal("1件", f.Label61.Text)

        f.ComboBox2.SelectedIndex = -1
        Assert.Equal({"「から」または「まで」が空白です。"}, Search(f, "食費"))
        ' A refused range also clears the results.
        Assert.Empty(f.DataGridView51.Rows)

        f.ComboBox1.SelectedItem = "2024-03"
        ' The start month is later than the end month, so the range is reversed.
        f.ComboBox2.SelectedItem = "2023-12"
        Dim reversed = Search(f, "食費")
        Assert.Single(reversed)
        Assert.StartsWith("「から」の所には「まで」と同じ年月か、", reversed(0))
        Assert.Empty(f.DataGridView51.Rows)

        f.RadioButton1.Checked = True
        Assert.False(f.ComboBox1.Visible)
    End Sub

    Private Sub CloseButton()
        Dim f = Open()
        f.Button1.PerformClick()
        ' Closing a modeless form that was shown disposes it, so IsDisposed confirms that Button1
        ' closed the window.
        Assert.True(f.IsDisposed)
    End Sub
End Module
