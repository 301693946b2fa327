Imports System.Text.RegularExpressions

''' <summary>
''' Thay cho SQL Server: cơ sở dữ liệu là MariaDB. Đổi ba dạng T-SQL mà chương trình gửi đi sang cách viết
''' của MariaDB, ngoài ra giữ nguyên.
''' </summary>
Public Class SqlServerThayThe
    Public Shared Function DoiSangMariaDB(ByVal sql As String) As String
        Dim s As String = sql.Trim()
        Dim m As Match = Regex.Match(s, "^exec\s+(dbo\.)?(\w+)$", RegexOptions.IgnoreCase)
        If m.Success Then Return "CALL " & m.Groups(2).Value & "()"
        If Regex.IsMatch(s, "^\w+$") Then Return "CALL " & s & "()"
        Return Regex.Replace(s, "^delete\s+(?!from\s)", "DELETE FROM ", RegexOptions.IgnoreCase)
    End Function
End Class
