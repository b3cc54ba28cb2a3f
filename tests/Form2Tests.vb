Imports LanreRia

'看護師修正・登録（Button12 → Form2）
Public Class Form2Tests

    Private Function OpenForm2(ByVal main As FrmMain) As Form2
        ' Button12 is reached with TabPage5 selected. DoEvents lets Form2 finish showing, and the
        ' default instance returned is the form the click opened.
        main.TabControl1.SelectedTab = main.TabPage5
        Click(main.Button12)
        Application.DoEvents()
        Return LanreRia.My.MyProject.Forms.Form2
    End Function

    Private Function Listed(ByVal f As Form2) As String
        ' Each item gives its code and sub-item 4, the display order.
        Return String.Join("|", f.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & ":" & i.SubItems(4).Text))
    End Function

    <Fact>
    Public Sub SearchListsWardNursesByDispOrder()
        Dim dir = SampleDatabase()
        ' N000 sorts first by code but has display order 10, so the expected listing N001, N002,
        ' N000 shows the list follows display order.
        Sql(dir & "KintaiTRANS.mdb", "INSERT INTO M_Operator VALUES('N000','高橋','看','W1',10)")
        Using main = ShowMain()
            Dim f = OpenForm2(main)
            Assert.Equal({"W1", "W2"}, f.ComboBox2.Items.Cast(Of String).ToArray())
            Assert.Equal({"看", "準", "助", "他"}, f.ComboBox1.Items.Cast(Of String).ToArray())
            f.ComboBox2.Text = "W1"
            Click(f.Button1)
            Assert.Equal("N001:1|N002:2|N000:10", Listed(f))

            ' Index 1 is N002 in the display-order listing.
            f.ListView1.Items(1).Selected = True
            Click(f.ListView1)
            Assert.Equal({"N002", "佐藤太郎", "準", "W1", "2"}, {f.TextBox1.Text, f.TextBox2.Text, f.ComboBox1.Text, f.ComboBox2.Text, f.TextBox3.Text})
            Assert.Equal(Color.LightGray, f.Button2.BackColor)
            Click(f.Button3)
            Assert.Equal({"", "", ""}, {f.TextBox1.Text, f.TextBox2.Text, f.TextBox3.Text})
            Click(f.Button5)
            Assert.True(f.IsDisposed)
            ' Button5 disposed the form, so the default instance is rebuilt and a different object
            ' is returned.
            Assert.NotSame(f, OpenForm2(main))
            ' The rebuilt Form2 is closed too, so it does not outlast the test.
            Click(LanreRia.My.MyProject.Forms.Form2.Button5)
        End Using
    End Sub

    <Fact>
    Public Sub RegisterInsertsThenUpdatesAndRosterHasItAfterRestart()
        Dim dir = SampleDatabase()
        Using main = ShowMain()
            Dim f = OpenForm2(main)
            f.TextBox1.Text = "N010"
            f.TextBox2.Text = "田中"
            f.ComboBox1.Text = "他"
            f.ComboBox2.Text = "W2"
            f.TextBox3.Text = "5"
            ' The first save inserts the new code and turns the button GreenYellow. The second
            ' save, with the same code and a changed name, must update, and the single row read
            ' back has the later name.
            Click(f.Button2)
            Assert.Equal(Color.GreenYellow, f.Button2.BackColor)
            f.TextBox2.Text = "田中恵"
            Click(f.Button2)
            Click(f.Button5)
        End Using
        Assert.Equal("N010|田中恵|他|W2|5", Query(dir & "KintaiTRANS.mdb", "SELECT Operator_Code || '|' || Operator_NameK || '|' || CtgName || '|' || Operator_02 || '|' || DispOrder FROM M_Operator WHERE Operator_Code = 'N010'"))
        Using main = Search(ShowMain(), #5/1/2026#, "W2")
            ' Rows 2 and 4 are the two W2 nurses' plan rows. 田中恵 comes first although its display
            ' order 5 is higher than 鈴木's 1.
            Assert.Equal({"田中恵", "鈴木一郎"}, {main.DataGridView1(2, 2).Value, main.DataGridView1(2, 4).Value})
        End Using
    End Sub

    <Fact>
    Public Sub DeleteRemovesAndEmptyCodeDoesNothing()
        Dim dir = SampleDatabase()
        Using main = ShowMain()
            Dim f = OpenForm2(main)
            ' With every field empty, saving registers nothing and the button keeps its colour.
            Click(f.Button2)
            Assert.NotEqual(Color.GreenYellow, f.Button2.BackColor)
            ' Deleting with an empty code shows no dialog at all.
            Assert.Empty(Dialogs(Sub() Click(f.Button4)))
            f.TextBox1.Text = "N002"
            Dim seen = Dialogs(Sub() Click(f.Button4))
            Assert.Contains("削除しました。", String.Join("", seen))
            IO.File.Move(dir & "KintaiTRANS.mdb", dir & "KintaiTRANS.bak")     '開けないときは削除したと言わない
            seen = Dialogs(Sub() Click(f.Button4))
            ' The file is moved back before any assertion, so a failed check cannot leave the
            ' database missing for the final query.
            IO.File.Move(dir & "KintaiTRANS.bak", dir & "KintaiTRANS.mdb")
            Assert.Contains("SQLアクセスエラー", String.Join("", seen))
            Assert.DoesNotContain("削除しました。", String.Join("", seen))
            Click(f.Button5)
        End Using
        ' Only N002 is gone; the failed delete removed nothing more.
        Assert.Equal("N001|N003", Query(dir & "KintaiTRANS.mdb", "SELECT Operator_Code FROM M_Operator ORDER BY Operator_Code"))
    End Sub

End Class
