Namespace Microsoft.Office.Interop.Excel
    ''' <summary>
    ''' Thay cho chương trình Excel: chỉ để tạo được đối tượng; chương trình không dùng đến nó.
    ''' </summary>
    Public Class Application
    End Class
End Namespace
