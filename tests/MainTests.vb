Imports LanreRia

''' <summary>
''' Start-up state: the wards read from the database and the evaluation marker in the title when no
''' licence line exists.
''' </summary>
Public Class MainTests

    <Fact>
    Public Sub StartShowsWardsAndEvaluationTitle()
        SampleDatabase()
        Using f = ShowMain()
            Assert.Equal({"W1", "W2"}, f.ComboBox1.Items.Cast(Of String).ToArray())
            Assert.Contains("評価版", f.Text)
        End Using
    End Sub
End Class
