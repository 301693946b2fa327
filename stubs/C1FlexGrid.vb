Imports System.Windows.Forms

' Thay cho lưới thương mại C1.Win.C1FlexGrid (không registry nào có), dựng trên DataGridView: chỉ những gì các
' màn hình và sg_Grid gọi. Đánh số như C1: dòng 0 là tiêu đề, cột 0 là cột cố định, nên dòng, cột của C1 là của
' DataGridView cộng 1; Row = -1 là không có dòng nào.
Namespace C1.Win.C1FlexGrid
    Public Enum AllowSortingEnum
        None
    End Enum

    Public Enum DragModeEnum
        AutomaticCopy = 2
    End Enum

    Public Enum KeyActionEnum
        MoveAcrossOut
    End Enum

    Namespace Util.BaseControls
        Public Enum BorderStyleEnum
            FixedSingle = System.Windows.Forms.BorderStyle.FixedSingle
        End Enum
    End Namespace

    Public Class RowColEventArgs
        Inherits EventArgs
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Col As Integer

        Public Sub New(ByVal row As Integer, ByVal col As Integer)
            Me.Row = row
            Me.Col = col
        End Sub
    End Class

    Public Class C1FlexGrid
        Inherits DataGridView
        Public Property AllowSorting As AllowSortingEnum
        Public Property ColumnInfo As String
        Public Property StyleInfo As String
        Public Property DragMode As DragModeEnum
        Public Property ExtendLastCol As Boolean
        Public Property KeyActionEnter As KeyActionEnum
        Public Property Redraw As Boolean = True
        ''' <summary>Ô nhập mà StartEdit đặt để sửa ô đó tại chỗ; mỗi lần sửa bắt đầu lại từ Nothing.</summary>
        Public Property Editor As Control
        Public ReadOnly Property Cols As New ColumnCollection(Me)
        Public Event StartEdit(ByVal sender As Object, ByVal e As RowColEventArgs)
        Public Event AfterEdit(ByVal sender As Object, ByVal e As RowColEventArgs)
        Private oSua As DataGridViewCell ' ô đang sửa bằng Editor
        Private motLan As Boolean ' đang xử lý lần nhấp chuột thứ nhất

        Public Sub New()
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
        End Sub

        ''' <summary>Giữ lại thôi: các màn hình thêm dòng bằng lệnh của chúng, không bằng dòng mới của lưới.</summary>
        Public Property AllowAddNew As Boolean

        Public Property AllowDelete As Boolean
            Get
                Return AllowUserToDeleteRows
            End Get
            Set(ByVal value As Boolean)
                AllowUserToDeleteRows = value
            End Set
        End Property

        Public Property AllowEditing As Boolean
            Get
                Return Not [ReadOnly]
            End Get
            Set(ByVal value As Boolean)
                [ReadOnly] = Not value
            End Set
        End Property

        Public Shadows Property BorderStyle As Util.BaseControls.BorderStyleEnum
            Get
                Return MyBase.BorderStyle
            End Get
            Set(ByVal value As Util.BaseControls.BorderStyleEnum)
                MyBase.BorderStyle = value
            End Set
        End Property

        Public Shadows ReadOnly Property Rows As RowCollection
            Get
                Return MyBase.Rows
            End Get
        End Property

        Protected Overrides Function CreateRowsInstance() As DataGridViewRowCollection
            Return New RowCollection(Me)
        End Function

        Public Property Row As Integer
            Get
                Return If(CurrentCell Is Nothing, -1, CurrentCell.RowIndex + 1)
            End Get
            Set(ByVal value As Integer)
                CurrentCell = If(value < 1, Nothing, MyBase.Rows(value - 1).Cells(Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.Visible).Index))
            End Set
        End Property

        ''' <summary>Giá trị cột col của dòng dữ liệu (của bảng gắn vào lưới) nằm sau dòng row của lưới.</summary>
        Default Public Overloads Property Item(ByVal row As Integer, ByVal col As String) As Object
            Get
                Return CType(MyBase.Rows(row - 1).DataBoundItem, DataRowView).Row(col)
            End Get
            Set(ByVal value As Object)
                CType(MyBase.Rows(row - 1).DataBoundItem, DataRowView).Row(col) = value
            End Set
        End Property

        ''' <summary>
        ''' Như C1: nhấp đầu dòng chọn dòng đó (Row); nhấp một lần vào ô đang chọn không sửa ô, chỉ nhấp đúp mới sửa, để lần
        ''' nhấp thứ hai vẫn tới lưới và DoubleClick được báo với Row là dòng được nhấp.
        ''' </summary>
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            Dim h As HitTestInfo = HitTest(e.X, e.Y)
            If h.Type = DataGridViewHitTestType.RowHeader Then Row = h.RowIndex + 1
            motLan = e.Clicks = 1
            MyBase.OnMouseDown(e)
            motLan = False
        End Sub

        Protected Overrides Sub OnCellBeginEdit(ByVal e As DataGridViewCellCancelEventArgs)
            If motLan Then e.Cancel = True : Exit Sub
            Editor = Nothing
            RaiseEvent StartEdit(Me, New RowColEventArgs(e.RowIndex + 1, e.ColumnIndex + 1))
            If Editor Is Nothing Then MyBase.OnCellBeginEdit(e) : Exit Sub
            ' Editor thay ô sửa của DataGridView: hiện đè lên ô, mang giá trị của ô.
            e.Cancel = True
            oSua = MyBase.Rows(e.RowIndex).Cells(e.ColumnIndex)
            Controls.Add(Editor)
            Editor.Bounds = GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False)
            Editor.Text = Convert.ToString(oSua.Value)
            Editor.Visible = True
            Editor.BringToFront()
            Editor.Focus()
            AddHandler Editor.LostFocus, AddressOf KetThucSua
        End Sub

        ''' <summary>Xong việc sửa bằng Editor (Enter, Editor mất focus): chữ của Editor vào ô, ẩn Editor, rồi AfterEdit.</summary>
        Private Sub KetThucSua(ByVal sender As Object, ByVal e As EventArgs)
            If oSua Is Nothing Then Exit Sub
            Dim o As DataGridViewCell = oSua
            oSua = Nothing
            RemoveHandler Editor.LostFocus, AddressOf KetThucSua
            o.Value = Editor.Text
            Editor.Visible = False
            RaiseEvent AfterEdit(Me, New RowColEventArgs(o.RowIndex + 1, o.ColumnIndex + 1))
            CType(o.OwningRow.DataBoundItem, DataRowView).EndEdit() ' thay đổi của dòng vào bảng ngay, để Lưu ghi nó
        End Sub

        ''' <summary>Enter trong Editor xong việc sửa trên chính dòng của ô, trước khi DataGridView nhận Enter để xuống dòng.</summary>
        Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
            If oSua Is Nothing OrElse keyData <> Keys.Enter Then Return MyBase.ProcessDialogKey(keyData)
            KetThucSua(Editor, EventArgs.Empty)
            Focus()
            Return True
        End Function

        ''' <summary>Độ rộng người dùng kéo được ghi lại như độ rộng đã đặt (Cols(i).Width).</summary>
        Protected Overrides Sub OnColumnWidthChanged(ByVal e As DataGridViewColumnEventArgs)
            MyBase.OnColumnWidthChanged(e)
            If e.Column.Width <> Math.Max(If(e.Column.Tag, -1), e.Column.MinimumWidth) Then e.Column.Tag = e.Column.Width
        End Sub

        Protected Overrides Sub OnCellEndEdit(ByVal e As DataGridViewCellEventArgs)
            MyBase.OnCellEndEdit(e)
            RaiseEvent AfterEdit(Me, New RowColEventArgs(e.RowIndex + 1, e.ColumnIndex + 1))
        End Sub
    End Class

    Public Class RowCollection
        Inherits DataGridViewRowCollection
        Public ReadOnly Property Fixed As Integer = 1

        Friend Sub New(ByVal g As DataGridView)
            MyBase.New(g)
        End Sub

        Public Property DefaultSize As Integer
            Get
                Return DataGridView.RowTemplate.Height
            End Get
            Set(ByVal value As Integer)
                DataGridView.RowTemplate.Height = value
            End Set
        End Property
    End Class

    Public Class ColumnCollection
        Private g As DataGridView
        Public ReadOnly Property Fixed As Integer = 1

        Friend Sub New(ByVal g As DataGridView)
            Me.g = g
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return g.Columns.Count + 1
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal i As Integer) As Column
            Get
                Return New Column(g.Columns(i - 1))
            End Get
        End Property
    End Class

    Public Class Column
        Private c As DataGridViewColumn

        Friend Sub New(ByVal c As DataGridViewColumn)
            Me.c = c
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return c.Name
            End Get
        End Property

        Public Property Caption As String
            Get
                Return c.HeaderText
            End Get
            Set(ByVal value As String)
                c.HeaderText = value
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return c.Visible
            End Get
            Set(ByVal value As Boolean)
                c.Visible = value
            End Set
        End Property

        ''' <summary>-1 (độ rộng mặc định) cho tới khi được đặt; giữ đúng số đã đặt, kể cả 0..5 mà DataGridView không cho.</summary>
        Public Property Width As Integer
            Get
                Return If(c.Tag, -1)
            End Get
            Set(ByVal value As Integer)
                c.Tag = value
                c.Width = Math.Max(value, c.MinimumWidth)
            End Set
        End Property
    End Class
End Namespace
