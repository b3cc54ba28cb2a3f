Imports LanreRia

'勤怠検索、勤務の入力、集計、登録、表示切替（FrmMain）
Public Class RosterTests

    '2026年5月：1日は金曜、3日が日曜。W1 は 佐藤(準) が 2・3 行、山田(看) が 4・5 行、凡例 "01" が 6 行から
    Private ReadOnly May As Date = #5/20/2026#
    ''' <summary>
    ''' Two grid rows per nurse; 佐藤's plan row is 2, 山田's is 4, and legend code 01 is row 6.
    ''' </summary>
    Private Const Sato As Integer = 2, Yamada As Integer = 4, Legend01 As Integer = 6

    Private Function Legend(ByVal code As Integer) As Integer
        ' Legend(1) = 6, Legend(8) = 13, Legend(17) = 22.
        Return Legend01 + code - 1
    End Function

    Private Function Cell(ByVal f As FrmMain, ByVal col As Integer, ByVal row As Integer) As String
        ' & "" turns an empty cell's Nothing into "".
        Return f.DataGridView1(col, row).Value & ""
    End Function

    <Fact>
    Public Sub SearchBuildsRosterWithSavedEntriesAndTotals()
        Dim dir = SampleDatabase()
        ' Each entry in KintaiData is a yyyyMMdd date followed by its code between the separators
        ' shown. The W2 nurse N003 also has a day-5 entry, to prove another ward is not counted.
        Sql(dir & "KintaiTRANS.mdb", "INSERT INTO T_Kintai (Gishi_Code, YMonth, KintaiData, Yojitu) VALUES ('N001','202605','20260505]]●[_[_[20260506]]X[_[_[','予'), ('N003','202605','20260505]]●[_[_[','予')")
        Using f = Search(ShowMain(), May, "W1")
            ' Day d is in column d + 4, so column 5 is day 1 and column 7, checked next, is day 3.
            Assert.Equal("01" & vbCrLf & "金", Cell(f, 5, 0))
            Assert.Equal("20260501", Cell(f, 5, 1))
            Assert.Equal(Color.MistyRose, f.DataGridView1.Columns(7).DefaultCellStyle.BackColor)
            Assert.Equal({"佐藤太郎", "", "山田花子", ""}, {Cell(f, 2, 2), Cell(f, 2, 3), Cell(f, 2, 4), Cell(f, 2, 5)})
            Assert.Equal({"予", "実", "予", "実"}, {Cell(f, 4, 2), Cell(f, 4, 3), Cell(f, 4, 4), Cell(f, 4, 5)})
            Assert.Equal("01", Cell(f, 0, Legend01))
            Assert.Equal("17", Cell(f, 0, Legend(17)))
            Assert.Equal("●", Cell(f, 9, Yamada))
            Assert.Equal("X", Cell(f, 10, Yamada))
            ' Column 9 is day 5; legend row 1 counts only the W1 entry.
            Assert.Equal("1", Cell(f, 9, Legend(1)))       '深夜（W2 の鈴木は数えない）
            Assert.Equal("1", Cell(f, 10, Legend(8)))      '公休
            Assert.Equal("1", Cell(f, 36, Yamada))         '深夜
            Assert.Equal("1", Cell(f, 40, Yamada))         '公休
            ' 山田's 総計 is 2: one 深夜 and one 公休.
            Assert.Equal("2", Cell(f, 44, Yamada))         '総計
        End Using
    End Sub

    <Fact>
    Public Sub SearchWithoutWardAsksForOne()
        SampleDatabase()
        Using f = ShowMain()
            Dim seen = Dialogs(Sub() Search(f, May, ""))
            Assert.Single(seen)
            Assert.Contains("病棟をセットして下さい", seen(0))
        End Using
    End Sub

    <Fact>
    Public Sub ClickWritesPickedCodeAndTotals()
        SampleDatabase()
        Using f = Search(ShowMain(), May, "W1")
            f.TextBox3.Text = "memo"
            Enter(f, f.RadioButton3, 9, Yamada)            '深夜(●)
            ' Entering a code clears the memo box.
            Assert.Equal("", f.TextBox3.Text)
            ' The cell holds the code on its first line, then further lines separated by CRLF,
            ' ending in 0.
            Assert.Equal("●" & vbCrLf & vbCrLf & vbCrLf & vbCrLf & "0", Cell(f, 9, Yamada))
            Assert.Equal(Color.Black, f.DataGridView1(9, Yamada).Style.ForeColor)
            Assert.Equal("山田花子", f.TextBox1.Text)
            Assert.Equal("1", Cell(f, 9, Legend(1)))
            Assert.Equal("1", Cell(f, 36, Yamada))
            ' Column 38 counts the same 深夜 as column 36.
            Assert.Equal("1", Cell(f, 38, Yamada))         '夜計

            Enter(f, f.RadioButton6, 10, Yamada)           '公休(X) は赤
            Assert.Equal(Color.Red, f.DataGridView1(10, Yamada).Style.ForeColor)
            Assert.Equal("1", Cell(f, 10, Legend(8)))
            Assert.Equal("2", Cell(f, 44, Yamada))

            ' With no new code picked, clicking the actual row still shows the nurse's name, taken
            ' from the plan row above.
            Enter(f, Nothing, 11, Yamada + 1)              '実の行：名前は上の行から
            Assert.Equal("山田花子", f.TextBox1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ClickWithoutSettingOnlySelectsAndEmptyCodeClears()
        SampleDatabase()
        Using f = Search(ShowMain(), May, "W1")
            Enter(f, f.RadioButton1, 9, Sato)
            ' With CheckBox1 off, a click only selects the cell, so the earlier - stays.
            f.CheckBox1.Checked = False
            Enter(f, f.RadioButton3, 9, Sato)
            Assert.StartsWith("-" & vbCrLf, Cell(f, 9, Sato))
            Assert.Equal("佐藤太郎", f.TextBox1.Text)

            f.CheckBox1.Checked = True
            ' RadioButton3 is still checked, yet the empty TextBox2 makes the click clear the cell
            ' and its counts, which become "" and not 0.
            f.TextBox2.Text = ""
            Enter(f, Nothing, 9, Sato)
            Assert.Equal("", Cell(f, 9, Sato))
            Assert.Equal("", Cell(f, 9, Legend(3)))
            Assert.Equal("", Cell(f, 44, Sato))
        End Using
    End Sub

    <Fact>
    Public Sub SaveInsertsThenUpdatesAndSearchShowsIt()
        Dim dir = SampleDatabase()
        Using f = Search(ShowMain(), May, "W1")
            Enter(f, f.RadioButton1, 9, Sato)              '日勤(-)
            Click(f.Button8)
            ' The first save inserts and turns the button GreenYellow.
            Assert.Equal(Color.GreenYellow, f.Button8.BackColor)
            Enter(f, f.RadioButton6, 10, Yamada)           '公休(X)
            Enter(f, f.RadioButton2, 11, Yamada)           '準夜(▲)
            Click(f.Button8)
            Enter(f, f.RadioButton3, 12, Yamada)           '深夜(●)、同じ行をもう一度
            ' Saving the same nurse again must update the stored row. The query afterwards finds
            ' one plan row per nurse for the month.
            Click(f.Button8)
        End Using
        Assert.Equal("N001|N002", Query(dir & "KintaiTRANS.mdb", "SELECT Gishi_Code FROM T_Kintai WHERE YMonth = '202605' AND Yojitu = '予' ORDER BY Gishi_Code"))
        Assert.Equal("山田花子|NS|202605", Query(dir & "KintaiTRANS.mdb", "SELECT Gishi_Name || '|' || Gishi_Ctg || '|' || YMonth FROM T_Kintai WHERE Gishi_Code = 'N001'"))

        Using f = Search(ShowMain(), May, "W1")
            Assert.StartsWith("-" & vbCrLf, Cell(f, 9, Sato))
            Assert.StartsWith("X" & vbCrLf, Cell(f, 10, Yamada))
            Assert.StartsWith("▲" & vbCrLf, Cell(f, 11, Yamada))
            Assert.StartsWith("●" & vbCrLf, Cell(f, 12, Yamada))
            Assert.Equal(Color.Red, f.DataGridView1(10, Yamada).Style.ForeColor)
            Assert.Equal("1", Cell(f, 9, Legend(3)))
            ' 山田 has three codes saved across two saves, and 佐藤 has one.
            Assert.Equal("3", Cell(f, 44, Yamada))
            Assert.Equal("1", Cell(f, 44, Sato))
        End Using
    End Sub

    <Fact>
    Public Sub HalfCodeSplitsBetweenDayAndHoliday()
        SampleDatabase()
        Using f = Search(ShowMain(), May, "W1")
            Enter(f, f.RadioButton7, 9, Yamada)            '半公休(-/X)
            ' A half code adds 0.5 to both the 日勤 row (Legend 3) and the 公休 row (Legend 8).
            ' Legend(17) still counts it as 1.
            Assert.Equal("0.5", Cell(f, 9, Legend(3)))
            Assert.Equal("0.5", Cell(f, 9, Legend(8)))
            Assert.Equal("0.5", Cell(f, 9, Legend(4)))     '正看護師
            Assert.Equal("0.5", Cell(f, 39, Yamada))       '日勤
            Assert.Equal("0.5", Cell(f, 40, Yamada))       '公休
            Assert.Equal("1", Cell(f, 9, Legend(17)))
        End Using
    End Sub

    <Fact>
    Public Sub ActualReplacesPlanAndCountsAsChange()
        SampleDatabase()
        Using f = Search(ShowMain(), May, "W1")
            Enter(f, f.RadioButton1, 9, Sato)              '予：日勤
            Enter(f, f.RadioButton6, 9, Sato + 1)          '実：公休
            ' The actual 公休 on 佐藤's actual row replaces the planned 日勤 in the counts, and the
            ' difference is counted once in row 16.
            Assert.Equal("", Cell(f, 9, Legend(3)))
            Assert.Equal("1", Cell(f, 9, Legend(8)))
            Assert.Equal("1", Cell(f, 9, Legend(16)))      '変更
            Assert.Equal("1", Cell(f, 40, Sato))
            Assert.Equal("", Cell(f, 39, Sato))
        End Using
    End Sub

    <Fact>
    Public Sub GradeRowsFollowNurseCategory()
        SampleDatabase()
        Using f = Search(ShowMain(), May, "W1")
            Enter(f, f.RadioButton1, 9, Sato)              '準
            Enter(f, f.RadioButton1, 9, Yamada)            '看
            Enter(f, f.RadioButton4, 10, Sato)             '早出(ハ)
            ' Legend 3 counts both 日勤 entries. Legend 4 and 5 split them by category, 看 for 山田 and
            ' 準 for 佐藤, and rows 6 and 7 stay empty.
            Assert.Equal({"2", "1", "1", "", ""}, {Cell(f, 9, Legend(3)), Cell(f, 9, Legend(4)), Cell(f, 9, Legend(5)), Cell(f, 9, Legend(6)), Cell(f, 9, Legend(7))})
            ' 佐藤's 早出 on day 6 also counts in the 準 row.
            Assert.Equal("1", Cell(f, 10, Legend(5)))
            Assert.Equal("", Cell(f, 9, Legend(16)))       '集計行どうしの差は変更ではない
        End Using
    End Sub

    <Fact>
    Public Sub ViewButtonsResizeAndClose()
        SampleDatabase()
        Using f = Search(ShowMain(), May, "W1")
            Click(f.Button9)
            ' Button9 toggles the row height between 18 and 36.
            Assert.Equal(18, f.DataGridView1.Rows(2).Height)
            Click(f.Button9)
            Assert.Equal(36, f.DataGridView1.Rows(2).Height)
            Click(f.Button11)
            ' Button11 toggles column widths, checked here on columns 4 and 44.
            Assert.Equal(42, f.DataGridView1.Columns(4).Width)
            Click(f.Button11)
            Assert.Equal(25, f.DataGridView1.Columns(44).Width)
            f.Width = 900
            ' The grid keeps 25 pixels less than the form's width: 900 gives 875.
            Assert.Equal(875, f.DataGridView1.Width)
            Click(f.Button10)
            ' Button10 hides the form.
            Assert.False(f.Visible)
        End Using
    End Sub

End Class
