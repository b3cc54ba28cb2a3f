' スタンドイン：Mono の System.Data.OleDb は実装されていないため、その代わりに LanreRia.exe へ
' 組み込む OleDb です。Jet の接続文字列の Data Source= に書かれたファイル（.mdb）を SQLite の
' データベースとして Mono.Data.Sqlite で開き、SQL 文はそのまま渡して "?" の値を順番に結びます。
' フォームが呼ぶメンバーだけを持ちます。
Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Friend ReadOnly Sqlite As New Mono.Data.Sqlite.SqliteConnection
        Public Property ConnectionString As String

        Public Sub Open()
            Dim strFile As String = ""
            Dim strItem As String
            For Each strItem In Split(ConnectionString & "", ";")
                If strItem.Trim().StartsWith("Data Source=", StringComparison.OrdinalIgnoreCase) Then
                    strFile = Mid(strItem.Trim(), Len("Data Source=") + 1)
                End If
            Next
            'Jet と同じく、無いファイルは開けない
            If Not IO.File.Exists(strFile) Then
                ' A missing file raises FileNotFoundException in this stub, whereas the library's
                ' OleDbConnection.Open with the Jet provider reports it as an OleDbException.
                Throw New IO.FileNotFoundException("データベースがありません", strFile)
            End If
            Sqlite.ConnectionString = "Data Source=" & strFile
            Sqlite.Open()
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Sqlite.Dispose()
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Inherits Collections.Generic.List(Of Object)

        '名前は使わず、"?" の順に値を結ぶ
        Public Sub AddWithValue(ByVal strName As String, ByVal objValue As Object)
            Add(objValue)
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Public Property Connection As OleDbConnection
        Public Property CommandText As String
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Friend Function ToSqlite() As Mono.Data.Sqlite.SqliteCommand
            Dim cmd As New Mono.Data.Sqlite.SqliteCommand(CommandText, Connection.Sqlite)
            Dim objValue As Object
            For Each objValue In Parameters
                cmd.Parameters.Add(New Mono.Data.Sqlite.SqliteParameter With {.Value = objValue})
            Next
            Return cmd
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(ToSqlite().ExecuteReader())
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return ToSqlite().ExecuteNonQuery()
        End Function

        ''' <summary>
        ''' Dispose does nothing here, unlike the library's OleDbCommand, which releases its
        ''' resources.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbDataReader
        Private ReadOnly Reader As Mono.Data.Sqlite.SqliteDataReader

        Friend Sub New(ByVal rd As Mono.Data.Sqlite.SqliteDataReader)
            Reader = rd
        End Sub

        Public ReadOnly Property HasRows As Boolean
            Get
                Return Reader.HasRows
            End Get
        End Property

        Public Sub Close()
            Reader.Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Public Property SelectCommand As OleDbCommand

        '閉じた接続は自分で開き、終われば閉じる（OLE DB と同じ）
        Public Function Fill(ByVal ds As DataSet, ByVal strTable As String) As Integer
            Dim blnOpen As Boolean = (SelectCommand.Connection.Sqlite.State = ConnectionState.Closed)
            If blnOpen Then SelectCommand.Connection.Open()
            Try
                Return New Mono.Data.Sqlite.SqliteDataAdapter(SelectCommand.ToSqlite()).Fill(ds, strTable)
            Finally
                If blnOpen Then SelectCommand.Connection.Close()
            End Try
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
