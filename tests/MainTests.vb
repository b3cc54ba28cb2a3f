Imports LanreRia

Public Class MainTests

    <Fact>
    Public Sub StartShowsWardsAndEvaluationTitle()
        SampleDatabase()
        Using f = ShowMain()
            Assert.Equal({"W1", "W2"}, f.ComboBox1.Items.Cast(Of String).ToArray())
            Assert.Contains("評価版", f.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SearchWithoutWardAsksForOne()
        SampleDatabase()
        Using f = ShowMain()
            Dim seen = Dialogs(Sub() Search(f, #5/1/2026#, ""))
            Assert.Single(seen)
            Assert.Contains("病棟をセットして下さい", seen(0))
        End Using
    End Sub
End Class
