Imports System.Drawing
Imports System.Globalization
Imports System.Windows.Forms

''' <summary>
''' Ô chữ có nhãn. aaOnlyNumber: chỉ nhận chữ số (và một dấu thập phân khi aaDecimalPoint). aaFormatThousands: khi
''' không nhập, số hiện theo aaCustomFormat (vd "1,234.5"), chữ vẫn đổi được ra số đó.
''' </summary>
Public Class sg_TextBox
    Inherits sg_CoNhan
    ''' <summary>
    ''' Fills the space to the right of the label, which docks left because it is added last.
    ''' </summary>
    Private WithEvents txt As New TextBox With {.Dock = DockStyle.Fill}
    Public Event aaKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
    Public Property aaOnlyNumber As Boolean
    Public Property aaDecimalPoint As Boolean
    Public Property aaFormatThousands As Boolean
    ''' <summary>
    ''' With the usual comma and dot separators, 1234.5 shows as "1,234.5" and 0.25 as "0.25", with
    ''' up to 8 decimal places and no trailing zeros.
    ''' </summary>
    Public Property aaCustomFormat As String = "##,##0.########"
    Public Property aaSelectAllFocus As Boolean

    Public Sub New()
        Controls.AddRange({txt, lbl})
    End Sub

    Public Property aaText As String
        Get
            Return txt.Text
        End Get
        Set(ByVal value As String)
            txt.Text = value
            ' Formatting is applied only while the box lacks focus, so a value set during typing
            ' stays raw.
            If aaFormatThousands AndAlso Not txt.Focused Then DinhDang(aaCustomFormat)
        End Set
    End Property

    Private Sub DinhDang(ByVal kieu As String)
        Dim so As Decimal
        ' Text that does not parse stays as it is. Grouped text such as "1,234.5" parses back to
        ' 1234.5, and with kieu = "" it is written back as "1234.5".
        If Decimal.TryParse(txt.Text, so) Then txt.Text = so.ToString(kieu)
    End Sub

    Public Property aaReadOnly As Boolean
        Get
            Return txt.ReadOnly
        End Get
        Set(ByVal value As Boolean)
            txt.ReadOnly = value
        End Set
    End Property

    Public Property aaMultiline As Boolean
        Get
            Return txt.Multiline
        End Get
        Set(ByVal value As Boolean)
            txt.Multiline = value
        End Set
    End Property

    Public Property aaTextAlign As HorizontalAlignment
        Get
            Return txt.TextAlign
        End Get
        Set(ByVal value As HorizontalAlignment)
            txt.TextAlign = value
        End Set
    End Property

    Public Property aaFontText As Font
        Get
            Return txt.Font
        End Get
        Set(ByVal value As Font)
            txt.Font = value
        End Set
    End Property

    Public Property aaForeColor As Color
        Get
            Return txt.ForeColor
        End Get
        Set(ByVal value As Color)
            txt.ForeColor = value
        End Set
    End Property

    Public Property aaLabelSize As Single
        Get
            Return lbl.Font.Size
        End Get
        Set(ByVal value As Single)
            ' The new Font keeps only the family and the size, so any bold or italic style on the
            ' label is lost.
            lbl.Font = New Font(lbl.Font.FontFamily, value)
        End Set
    End Property

    Public Property aaVisibleText As Boolean
        Get
            Return txt.Visible
        End Get
        Set(ByVal value As Boolean)
            txt.Visible = value
        End Set
    End Property

    Private Sub txt_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txt.Enter
        ' Removing the grouping on entry lets the user edit plain digits, for example "1,234.5"
        ' becomes "1234.5".
        If aaFormatThousands Then DinhDang("")
        If aaSelectAllFocus Then txt.SelectAll()
    End Sub

    Private Sub txt_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txt.Leave
        ' Leaving the box puts the grouping back, for example "1234.5" becomes "1,234.5".
        If aaFormatThousands Then DinhDang(aaCustomFormat)
    End Sub

    Private Sub txt_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txt.KeyPress
        ' When aaOnlyNumber is off, nothing is filtered. Control keys such as Backspace, and
        ' digits, always pass.
        If Not aaOnlyNumber OrElse Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) Then Exit Sub
        ' Only one decimal separator is accepted: in "12.5" a second "." is rejected. A minus sign
        ' or any other character is always rejected.
        e.Handled = Not (aaDecimalPoint AndAlso e.KeyChar = NumberFormatInfo.CurrentInfo.NumberDecimalSeparator AndAlso Not txt.Text.Contains(e.KeyChar))
    End Sub

    Private Sub txt_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txt.KeyDown
        ' Handlers of aaKeyDown run before Enter moves focus to the next control.
        RaiseEvent aaKeyDown(Me, e)
        If e.KeyCode = Keys.Enter Then ChuyenTiep(txt)
    End Sub
End Class
