''' <summary>Chế độ của màn hình.</summary>
Public Class CStatus_Form
    Public Enum Status_Form
        emNew
        emView
        emEdit
    End Enum
End Class
