Imports System.Drawing
Imports System.Windows.Forms

''' <summary>Nền của các ô nhập sg_: nhãn (aaLabel) bên trái ô nhập; Enter sang ô kế khi aaAcceptNextControl.</summary>
Public Class sg_CoNhan
    Inherits UserControl
    Protected lbl As New Label With {.Dock = DockStyle.Left, .TextAlign = ContentAlignment.MiddleLeft}
    Public Property aaAcceptNextControl As Boolean = True

    Public Property aaLabel As String
        Get
            Return lbl.Text
        End Get
        Set(ByVal value As String)
            lbl.Text = value
        End Set
    End Property

    Public Property aaLabelWidth As Integer
        Get
            Return lbl.Width
        End Get
        Set(ByVal value As Integer)
            lbl.Width = value
        End Set
    End Property

    Public Property aaForeColorLabel As Color
        Get
            Return lbl.ForeColor
        End Get
        Set(ByVal value As Color)
            lbl.ForeColor = value
        End Set
    End Property

    Public Property aaBorderLine As Boolean
        Get
            Return BorderStyle = BorderStyle.FixedSingle
        End Get
        Set(ByVal value As Boolean)
            BorderStyle = If(value, BorderStyle.FixedSingle, BorderStyle.None)
        End Set
    End Property

    ''' <summary>Chọn ô kế trên form, sau ô cuối (tu) của control này.</summary>
    Protected Sub ChuyenTiep(ByVal tu As Control)
        If aaAcceptNextControl Then FindForm().SelectNextControl(tu, True, True, True, True)
    End Sub
End Class
