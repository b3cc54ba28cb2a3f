Imports LanreRia

'病棟登録（Button13 → Form3）
Public Class Form3Tests

    Private Function Listed(ByVal f As Form3) As String
        ' Each item gives the ward code and its name.
        Return String.Join("|", f.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & ":" & i.SubItems(1).Text))
    End Function

    <Fact>
    Public Sub RegisterRenameDeleteShowInListsAndAfterRestart()
        SampleDatabase()
        Using main = ShowMain()
            Click(main.Button13)
            Dim f = LanreRia.My.MyProject.Forms.Form3
            Assert.Equal("W1:東病棟|W2:西病棟", Listed(f))
            f.TextBox1.Text = "W3"
            f.TextBox2.Text = "南病棟"
            Click(f.Button2)
            Assert.Equal(Color.GreenYellow, f.Button2.BackColor)
            f.TextBox1.Text = "W0"
            ' Changing only the code and saving adds W0 as a second ward with the same name; W3
            ' keeps its row.
            Click(f.Button2)
            ' The list is in code order, W0, W1, W2, W3, so index 3 is W3.
            f.ListView1.Items(3).Selected = True
            Click(f.ListView1)
            Assert.Equal({"W3", "南病棟"}, {f.TextBox1.Text, f.TextBox2.Text})
            f.TextBox2.Text = "南３病棟"
            Click(f.Button2)
            f.TextBox1.Text = "W1"
            ' Delete works from the typed code alone.
            Click(f.Button4)
            Assert.Equal("W0:南病棟|W2:西病棟|W3:南３病棟", Listed(f))
            Click(f.Button5)
            Click(main.Button12)
            ' Form2's ward list is filled from the same table, so it shows the changes straight
            ' away.
            Assert.Equal({"W0", "W2", "W3"}, LanreRia.My.MyProject.Forms.Form2.ComboBox2.Items.Cast(Of String).ToArray())
            LanreRia.My.MyProject.Forms.Form2.Close()
        End Using
        Using main = ShowMain()
            ' After a restart, the main ward list reads the changed table.
            Assert.Equal({"W0", "W2", "W3"}, main.ComboBox1.Items.Cast(Of String).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub EmptyCodeChangesNothing()
        Dim dir = SampleDatabase()
        Using main = ShowMain()
            Click(main.Button13)
            Dim f = LanreRia.My.MyProject.Forms.Form3
            f.TextBox2.Text = "名前だけ"
            ' With only a name typed, neither save nor delete changes the ward table, as the query
            ' below confirms.
            Click(f.Button2)
            Click(f.Button4)
            Assert.NotEqual(Color.GreenYellow, f.Button2.BackColor)
            Click(f.Button5)
        End Using
        Assert.Equal("W1|W2", Query(dir & "KintaiMASTER.mdb", "SELECT Ward_Code FROM M_WARD ORDER BY Ward_Code"))
    End Sub

End Class
