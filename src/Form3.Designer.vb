<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form3
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.UbuntuTheme1 = New GM_Editor.UbuntuTheme()
        Me.UbuntuControlBox1 = New GM_Editor.UbuntuControlBox()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.UbuntuButtonOrange1 = New GM_Editor.UbuntuButtonOrange()
        Me.UbuntuTheme1.SuspendLayout()
        Me.SuspendLayout()
        '
        'UbuntuTheme1
        '
        Me.UbuntuTheme1.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.UbuntuTheme1.Controls.Add(Me.UbuntuButtonOrange1)
        Me.UbuntuTheme1.Controls.Add(Me.ListBox1)
        Me.UbuntuTheme1.Controls.Add(Me.UbuntuControlBox1)
        Me.UbuntuTheme1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UbuntuTheme1.Location = New System.Drawing.Point(0, 0)
        Me.UbuntuTheme1.Name = "UbuntuTheme1"
        Me.UbuntuTheme1.Size = New System.Drawing.Size(300, 260)
        Me.UbuntuTheme1.TabIndex = 0
        Me.UbuntuTheme1.Text = "Backups"
        '
        'UbuntuControlBox1
        '
        Me.UbuntuControlBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UbuntuControlBox1.BackColor = System.Drawing.Color.Transparent
        Me.UbuntuControlBox1.Location = New System.Drawing.Point(234, 2)
        Me.UbuntuControlBox1.Name = "UbuntuControlBox1"
        Me.UbuntuControlBox1.Size = New System.Drawing.Size(63, 23)
        Me.UbuntuControlBox1.TabIndex = 2
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(12, 39)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(276, 173)
        Me.ListBox1.TabIndex = 0
        '
        'UbuntuButtonOrange1
        '
        Me.UbuntuButtonOrange1.BackColor = System.Drawing.Color.Transparent
        Me.UbuntuButtonOrange1.Location = New System.Drawing.Point(213, 225)
        Me.UbuntuButtonOrange1.Name = "UbuntuButtonOrange1"
        Me.UbuntuButtonOrange1.Size = New System.Drawing.Size(75, 23)
        Me.UbuntuButtonOrange1.TabIndex = 1
        Me.UbuntuButtonOrange1.Text = "Restore"
        '
        'Form3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(300, 260)
        Me.Controls.Add(Me.UbuntuTheme1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Form3"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Backups"
        Me.UbuntuTheme1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UbuntuTheme1 As GM_Editor.UbuntuTheme
    Friend WithEvents UbuntuControlBox1 As GM_Editor.UbuntuControlBox
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents UbuntuButtonOrange1 As GM_Editor.UbuntuButtonOrange

End Class
