''' <summary>
''' Holds state shared between the forms as public fields: database kind, licence state, connection
''' strings, a staff table, the grid's clicked cell and the printer choice. The two helpers wrap
''' Strings.Left and Strings.Right, which return the whole string when it is shorter than the count
''' and throw ArgumentException for a negative count.
''' </summary>
Module Module1

    'データベース種別（"00"：Jet(mdb)，"02"：SQL Server）
    Public gstrDBCtg As String
    'ライセンス（"00"：評価版，"01"：登録済）
    Public gstrLicence As String
    '接続文字列
    Public gstrKintaiMASTER As String
    Public gstrKintaiTRANS As String
    '看護師（1：コード，2：氏名，3：職種，4：病棟）
    Public gstrGishi(4, 600) As String
    'Grid のクリック位置
    Public gCurrentRowNo As Integer
    Public gCurrentColNo As Integer
    '印刷（"NG"：キャンセル）とプリンター名
    Public gstrPrintMode As String
    Public gstrPrinterName As String

    '******************************************************
    '   左から n 文字
    '******************************************************
    Public Function GetLeftString(ByVal strText As String, ByVal intLen As Integer) As String
        Return Strings.Left(strText, intLen)
    End Function

    '******************************************************
    '   右から n 文字
    '******************************************************
    Public Function GetRightString(ByVal strText As String, ByVal intLen As Integer) As String
        Return Strings.Right(strText, intLen)
    End Function

End Module
