Imports System.Windows.Forms

''' <summary>
''' Form nền của các màn hình: ESC (nút hoặc phím) đóng form; F11 (nút hoặc phím) báo aaSaveFormatGrids để màn hình
''' lưu định dạng lưới. KeyPreview: phím tới form trước ô đang nhập; F2..F5 để cho màn hình (MyBase.KeyDown).
''' </summary>
Public Class Template_4
    Public Event aaSaveFormatGrids(ByVal sender As Object, ByVal e As EventArgs)

    Private Sub btnESC_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnESC.Click
        Me.Close()
    End Sub

    Private Sub btnF11_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnF11.Click
        RaiseEvent aaSaveFormatGrids(Me, EventArgs.Empty)
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        TheoDoiTat(Me)
        MyBase.OnLoad(e)
    End Sub

    ''' <summary>
    ''' Mono để focus lại trên ô vừa bị tắt (nút vừa bấm, ô trong khung bị tắt); sau một hộp thông báo thì không ô nào nhận
    ''' phím nữa. Nên focus về ô đầu tiên còn nhận được, như khi form vừa mở, để phím vẫn tới form (KeyPreview).
    ''' </summary>
    Private Sub TheoDoiTat(ByVal cha As Control)
        For Each c As Control In cha.Controls
            AddHandler c.EnabledChanged, Sub(o, e) If Not o.Enabled AndAlso o.Focused Then SelectNextControl(Nothing, True, True, True, True)
            TheoDoiTat(c)
        Next
    End Sub

    Private Sub Template_4_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
        If e.KeyCode = Keys.F11 Then RaiseEvent aaSaveFormatGrids(Me, EventArgs.Empty)
    End Sub
End Class
