Imports System.IO
Imports System.Text.RegularExpressions
Imports ExcelDataReader

''' <summary>Đọc file Excel (.xls): danh sách sheet và dữ liệu một vùng của sheet.</summary>
Public Class sys_ExportExcel
    ''' <summary>Tables(0): tên các sheet theo thứ tự trong file (cột mã và cột tên).</summary>
    Public Function GetDSSheetExcel(ByVal path As String) As DataSet
        Dim dt As New DataTable
        dt.Columns.Add("Sheet")
        dt.Columns.Add("TenSheet")
        Using fs As FileStream = File.OpenRead(path), rd As IExcelDataReader = ExcelReaderFactory.CreateReader(fs)
            Do
                dt.Rows.Add(rd.Name, rd.Name)
            Loop While rd.NextResult()
        End Using
        Dim ds As New DataSet
        ds.Tables.Add(dt)
        Return ds
    End Function

    ''' <summary>Tables(0): các ô của vùng (vd "A2:F50") của sheet; dòng đầu vùng là tên cột, bỏ các dòng trống.</summary>
    Public Function GetSheetData(ByVal path As String, ByVal sheet As String, ByVal range As String) As DataSet
        Dim m As Match = Regex.Match(range.ToUpper(), "([A-Z]+)(\d+):([A-Z]+)(\d+)")
        Dim c1 As Integer = SoCot(m.Groups(1).Value), r1 As Integer = CInt(m.Groups(2).Value)
        Dim c2 As Integer = SoCot(m.Groups(3).Value), r2 As Integer = CInt(m.Groups(4).Value)
        Dim dong As New List(Of Object())
        Using fs As FileStream = File.OpenRead(path), rd As IExcelDataReader = ExcelReaderFactory.CreateReader(fs)
            Do While rd.Name <> sheet
                If Not rd.NextResult() Then Throw New ArgumentException("Không có sheet " & sheet)
            Loop
            For r As Integer = 1 To r2
                If Not rd.Read() Then Exit For
                If r < r1 Then Continue For
                Dim v(c2 - c1) As Object
                For c As Integer = c1 To Math.Min(c2, rd.FieldCount - 1)
                    v(c - c1) = rd.GetValue(c)
                Next
                dong.Add(v)
            Next
        End Using
        Dim dt As New DataTable(sheet)
        For c As Integer = 0 To c2 - c1
            ' Cột chỉ có ngày (hoặc chỉ có số) giữ kiểu đó; cột lẫn kiểu thành chữ.
            Dim kieu As Type = GetType(Object)
            For Each v In dong.Skip(1).Where(Function(x) x(c) IsNot Nothing)
                kieu = If(kieu Is GetType(Object) OrElse kieu Is v(c).GetType(), v(c).GetType(), GetType(String))
            Next
            dt.Columns.Add(If(dong(0)(c), "Cot" & (c + 1)).ToString(), kieu)
        Next
        For Each v In dong.Skip(1)
            If v.Any(Function(x) If(x, "").ToString().Trim() <> "") Then dt.Rows.Add(v.Select(Function(x) If(x, DBNull.Value)).ToArray())
        Next
        Dim ds As New DataSet
        ds.Tables.Add(dt)
        Return ds
    End Function

    Private Function SoCot(ByVal chu As String) As Integer
        Dim n As Integer = 0
        For Each ch As Char In chu
            n = n * 26 + AscW(ch) - 64
        Next
        Return n - 1
    End Function
End Class
