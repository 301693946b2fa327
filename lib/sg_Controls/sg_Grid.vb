''' <summary>Lưới của các màn hình; aaDeleteRowNull bỏ các dòng thiếu cột bắt buộc (aaColNotNull).</summary>
Public Class sg_Grid
    Inherits C1.Win.C1FlexGrid.C1FlexGrid
    Public Property aaColNotNull As String = ""
    Public Property aaCopy As Boolean
    Public Property aaPaste As Boolean

    ''' <summary>Xoá các dòng của bảng gắn vào lưới có một cột trong aaColNotNull (cột mà bảng có) trống hoặc DBNull.</summary>
    Public Sub aaDeleteRowNull()
        Dim dt As DataTable = DataSource
        ' Select() chỉ trả các dòng hiện có, bỏ qua dòng đã đánh dấu xoá.
        For Each r As DataRow In dt.Select()
            If aaColNotNull.Split(","c).Any(Function(c) dt.Columns.Contains(c) AndAlso r(c).ToString() = "") Then r.Delete()
        Next
    End Sub
End Class
