Imports System.Windows.Forms

''' <summary>Ô ngày có nhãn.</summary>
Public Class sg_DateTimePicker
    Inherits sg_CoNhan
    ''' <summary>
    ''' lbl is added last, so it docks left first and the picker fills the remaining width. The
    ''' custom format always shows day/month/year, whatever the culture.
    ''' </summary>
    Private WithEvents dtp As New DateTimePicker With {.Dock = DockStyle.Fill, .Format = DateTimePickerFormat.Custom, .CustomFormat = "dd/MM/yyyy"}
    Public Property aaSeSelectionRange As SelectionRange

    Public Sub New()
        Controls.AddRange({dtp, lbl})
    End Sub

    Public Property aaValue As Date
        Get
            ' The time part is dropped, so two values on the same day compare equal.
            Return dtp.Value.Date
        End Get
        Set(ByVal value As Date)
            dtp.Value = value
        End Set
    End Property

    Public Property aaVisibleText As Boolean
        Get
            Return dtp.Visible
        End Get
        Set(ByVal value As Boolean)
            dtp.Visible = value
        End Set
    End Property

    Private Sub dtp_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dtp.KeyDown
        ' Enter moves on only when aaAcceptNextControl is set.
        If e.KeyCode = Keys.Enter Then ChuyenTiep(dtp)
    End Sub
End Class
