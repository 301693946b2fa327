Imports System.Windows.Forms

Namespace sg_Sercurity
    ''' <summary>
    ''' Thay cho dịch vụ đăng nhập và phân quyền của ERP: cho mọi quyền, để nguyên form như chế độ của nó đã đặt.
    ''' </summary>
    Public Class sg_Sercurity
        Public Sub aaSet_Control(ByVal frm As Form, ByVal lg As String)
        End Sub

        Public Sub aaSetPermission(ByVal frm As Form)
        End Sub
    End Class
End Namespace
