<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Template_4
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnF1 = New System.Windows.Forms.Button()
        Me.btnF11 = New System.Windows.Forms.Button()
        Me.btnESC = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnF1
        '
        Me.btnF1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnF1.Location = New System.Drawing.Point(761, -1)
        Me.btnF1.Name = "btnF1"
        Me.btnF1.Size = New System.Drawing.Size(23, 23)
        Me.btnF1.TabStop = False
        Me.btnF1.Text = "?"
        '
        'btnF11
        '
        Me.btnF11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnF11.Location = New System.Drawing.Point(738, -1)
        Me.btnF11.Name = "btnF11"
        Me.btnF11.Size = New System.Drawing.Size(23, 23)
        Me.btnF11.TabStop = False
        Me.btnF11.Text = "L"
        '
        'btnESC
        '
        Me.btnESC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnESC.Location = New System.Drawing.Point(714, 533)
        Me.btnESC.Name = "btnESC"
        Me.btnESC.Size = New System.Drawing.Size(64, 25)
        Me.btnESC.Text = "Thoát"
        '
        'Template_4
        '
        Me.ClientSize = New System.Drawing.Size(784, 562)
        Me.Controls.Add(Me.btnF1)
        Me.Controls.Add(Me.btnF11)
        Me.Controls.Add(Me.btnESC)
        Me.KeyPreview = True
        Me.Name = "Template_4"
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents btnF1 As System.Windows.Forms.Button
    Public WithEvents btnF11 As System.Windows.Forms.Button
    Public WithEvents btnESC As System.Windows.Forms.Button
End Class
