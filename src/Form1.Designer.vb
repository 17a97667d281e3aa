<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        Me.SaveFileDialog2 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog3 = New System.Windows.Forms.OpenFileDialog()
        Me.BackgroundWorker3 = New System.ComponentModel.BackgroundWorker()
        Me.UbuntuTheme1 = New GM_Editor.UbuntuTheme()
        Me.UbuntuCheckBox1 = New GM_Editor.UbuntuCheckBox()
        Me.UbuntuButtonGray4 = New GM_Editor.UbuntuButtonGray()
        Me.UbuntuButtonGray3 = New GM_Editor.UbuntuButtonGray()
        Me.UbuntuButtonGray2 = New GM_Editor.UbuntuButtonGray()
        Me.UbuntuButtonOrange7 = New GM_Editor.UbuntuButtonOrange()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.UbuntuControlBox1 = New GM_Editor.UbuntuControlBox()
        Me.UbuntuButtonGray1 = New GM_Editor.UbuntuButtonGray()
        Me.UbuntuButtonOrange6 = New GM_Editor.UbuntuButtonOrange()
        Me.UbuntuButtonOrange5 = New GM_Editor.UbuntuButtonOrange()
        Me.UbuntuButtonOrange4 = New GM_Editor.UbuntuButtonOrange()
        Me.UbuntuButtonOrange3 = New GM_Editor.UbuntuButtonOrange()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.UbuntuGroupBox1 = New GM_Editor.UbuntuGroupBox()
        Me.UbuntuButtonOrange2 = New GM_Editor.UbuntuButtonOrange()
        Me.UbuntuTextBox2 = New GM_Editor.UbuntuTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.UbuntuButtonOrange1 = New GM_Editor.UbuntuButtonOrange()
        Me.UbuntuTextBox1 = New GM_Editor.UbuntuTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.UbuntuButtonGray5 = New GM_Editor.UbuntuButtonGray()
        Me.UbuntuTheme1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UbuntuGroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "Game Maker data file|*.win"
        '
        'OpenFileDialog2
        '
        Me.OpenFileDialog2.Filter = "Any file|*.*"
        '
        'SaveFileDialog2
        '
        Me.SaveFileDialog2.Filter = "GM Editor project|*.gmep"
        '
        'OpenFileDialog3
        '
        Me.OpenFileDialog3.Filter = "GM Editor project|*.gmep"
        '
        'UbuntuTheme1
        '
        Me.UbuntuTheme1.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.UbuntuTheme1.Controls.Add(Me.UbuntuButtonGray5)
        Me.UbuntuTheme1.Controls.Add(Me.UbuntuCheckBox1)
        Me.UbuntuTheme1.Controls.Add(Me.UbuntuButtonGray4)
        Me.UbuntuTheme1.Controls.Add(Me.UbuntuButtonGray3)
        Me.UbuntuTheme1.Controls.Add(Me.UbuntuButtonGray2)
        Me.UbuntuTheme1.Controls.Add(Me.UbuntuButtonOrange7)
        Me.UbuntuTheme1.Controls.Add(Me.Label3)
        Me.UbuntuTheme1.Controls.Add(Me.PictureBox1)
        Me.UbuntuTheme1.Controls.Add(Me.UbuntuControlBox1)
        Me.UbuntuTheme1.Controls.Add(Me.UbuntuButtonGray1)
        Me.UbuntuTheme1.Controls.Add(Me.UbuntuButtonOrange6)
        Me.UbuntuTheme1.Controls.Add(Me.UbuntuButtonOrange5)
        Me.UbuntuTheme1.Controls.Add(Me.UbuntuButtonOrange4)
        Me.UbuntuTheme1.Controls.Add(Me.UbuntuButtonOrange3)
        Me.UbuntuTheme1.Controls.Add(Me.ListBox2)
        Me.UbuntuTheme1.Controls.Add(Me.ListBox1)
        Me.UbuntuTheme1.Controls.Add(Me.UbuntuGroupBox1)
        Me.UbuntuTheme1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UbuntuTheme1.Location = New System.Drawing.Point(0, 0)
        Me.UbuntuTheme1.Name = "UbuntuTheme1"
        Me.UbuntuTheme1.Size = New System.Drawing.Size(727, 381)
        Me.UbuntuTheme1.TabIndex = 0
        Me.UbuntuTheme1.Text = "GM Editor - Untilted"
        '
        'UbuntuCheckBox1
        '
        Me.UbuntuCheckBox1.BackColor = System.Drawing.SystemColors.Window
        Me.UbuntuCheckBox1.Checked = False
        Me.UbuntuCheckBox1.ForeColor = System.Drawing.Color.Black
        Me.UbuntuCheckBox1.Location = New System.Drawing.Point(646, 278)
        Me.UbuntuCheckBox1.Name = "UbuntuCheckBox1"
        Me.UbuntuCheckBox1.Size = New System.Drawing.Size(69, 14)
        Me.UbuntuCheckBox1.TabIndex = 15
        Me.UbuntuCheckBox1.Text = "Multiple"
        '
        'UbuntuButtonGray4
        '
        Me.UbuntuButtonGray4.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.UbuntuButtonGray4.BackColor = System.Drawing.Color.Transparent
        Me.UbuntuButtonGray4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(82, Byte), Integer))
        Me.UbuntuButtonGray4.Location = New System.Drawing.Point(640, 248)
        Me.UbuntuButtonGray4.Name = "UbuntuButtonGray4"
        Me.UbuntuButtonGray4.Size = New System.Drawing.Size(75, 23)
        Me.UbuntuButtonGray4.TabIndex = 14
        Me.UbuntuButtonGray4.Text = "Backup"
        '
        'UbuntuButtonGray3
        '
        Me.UbuntuButtonGray3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.UbuntuButtonGray3.BackColor = System.Drawing.Color.Transparent
        Me.UbuntuButtonGray3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(82, Byte), Integer))
        Me.UbuntuButtonGray3.Location = New System.Drawing.Point(418, 3)
        Me.UbuntuButtonGray3.Name = "UbuntuButtonGray3"
        Me.UbuntuButtonGray3.Size = New System.Drawing.Size(75, 20)
        Me.UbuntuButtonGray3.TabIndex = 13
        Me.UbuntuButtonGray3.Text = "New"
        '
        'UbuntuButtonGray2
        '
        Me.UbuntuButtonGray2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.UbuntuButtonGray2.BackColor = System.Drawing.Color.Transparent
        Me.UbuntuButtonGray2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(82, Byte), Integer))
        Me.UbuntuButtonGray2.Location = New System.Drawing.Point(580, 3)
        Me.UbuntuButtonGray2.Name = "UbuntuButtonGray2"
        Me.UbuntuButtonGray2.Size = New System.Drawing.Size(75, 20)
        Me.UbuntuButtonGray2.TabIndex = 12
        Me.UbuntuButtonGray2.Text = "Open..."
        '
        'UbuntuButtonOrange7
        '
        Me.UbuntuButtonOrange7.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.UbuntuButtonOrange7.BackColor = System.Drawing.Color.Transparent
        Me.UbuntuButtonOrange7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(86, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.UbuntuButtonOrange7.Location = New System.Drawing.Point(499, 3)
        Me.UbuntuButtonOrange7.Name = "UbuntuButtonOrange7"
        Me.UbuntuButtonOrange7.Size = New System.Drawing.Size(75, 20)
        Me.UbuntuButtonOrange7.TabIndex = 11
        Me.UbuntuButtonOrange7.Text = "Save as..."
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(163, 258)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(16, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "->"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(33, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.PictureBox1.Image = My.Resources.Resources.box
        Me.PictureBox1.Location = New System.Drawing.Point(263, 90)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(200, 200)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 10
        Me.PictureBox1.TabStop = False
        '
        'UbuntuControlBox1
        '
        Me.UbuntuControlBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UbuntuControlBox1.BackColor = System.Drawing.Color.Transparent
        Me.UbuntuControlBox1.Font = New System.Drawing.Font("Marlett", 7.0!)
        Me.UbuntuControlBox1.Location = New System.Drawing.Point(661, 2)
        Me.UbuntuControlBox1.Name = "UbuntuControlBox1"
        Me.UbuntuControlBox1.Size = New System.Drawing.Size(63, 23)
        Me.UbuntuControlBox1.TabIndex = 9
        Me.UbuntuControlBox1.Text = "UbuntuControlBox1"
        '
        'UbuntuButtonGray1
        '
        Me.UbuntuButtonGray1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.UbuntuButtonGray1.BackColor = System.Drawing.Color.Transparent
        Me.UbuntuButtonGray1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(82, Byte), Integer))
        Me.UbuntuButtonGray1.Location = New System.Drawing.Point(640, 218)
        Me.UbuntuButtonGray1.Name = "UbuntuButtonGray1"
        Me.UbuntuButtonGray1.Size = New System.Drawing.Size(75, 24)
        Me.UbuntuButtonGray1.TabIndex = 8
        Me.UbuntuButtonGray1.Text = "Save"
        '
        'UbuntuButtonOrange6
        '
        Me.UbuntuButtonOrange6.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.UbuntuButtonOrange6.BackColor = System.Drawing.Color.Transparent
        Me.UbuntuButtonOrange6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(86, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.UbuntuButtonOrange6.Location = New System.Drawing.Point(640, 189)
        Me.UbuntuButtonOrange6.Name = "UbuntuButtonOrange6"
        Me.UbuntuButtonOrange6.Size = New System.Drawing.Size(75, 23)
        Me.UbuntuButtonOrange6.TabIndex = 7
        Me.UbuntuButtonOrange6.Text = "Preview"
        '
        'UbuntuButtonOrange5
        '
        Me.UbuntuButtonOrange5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UbuntuButtonOrange5.BackColor = System.Drawing.Color.Transparent
        Me.UbuntuButtonOrange5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(86, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.UbuntuButtonOrange5.Location = New System.Drawing.Point(640, 340)
        Me.UbuntuButtonOrange5.Name = "UbuntuButtonOrange5"
        Me.UbuntuButtonOrange5.Size = New System.Drawing.Size(75, 23)
        Me.UbuntuButtonOrange5.TabIndex = 6
        Me.UbuntuButtonOrange5.Text = "Reimport"
        '
        'UbuntuButtonOrange4
        '
        Me.UbuntuButtonOrange4.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.UbuntuButtonOrange4.BackColor = System.Drawing.Color.Transparent
        Me.UbuntuButtonOrange4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(86, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.UbuntuButtonOrange4.Location = New System.Drawing.Point(640, 298)
        Me.UbuntuButtonOrange4.Name = "UbuntuButtonOrange4"
        Me.UbuntuButtonOrange4.Size = New System.Drawing.Size(75, 23)
        Me.UbuntuButtonOrange4.TabIndex = 5
        Me.UbuntuButtonOrange4.Text = "Change"
        '
        'UbuntuButtonOrange3
        '
        Me.UbuntuButtonOrange3.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.UbuntuButtonOrange3.BackColor = System.Drawing.Color.Transparent
        Me.UbuntuButtonOrange3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(86, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.UbuntuButtonOrange3.Location = New System.Drawing.Point(640, 151)
        Me.UbuntuButtonOrange3.Name = "UbuntuButtonOrange3"
        Me.UbuntuButtonOrange3.Size = New System.Drawing.Size(75, 23)
        Me.UbuntuButtonOrange3.TabIndex = 3
        Me.UbuntuButtonOrange3.Text = "Extract"
        '
        'ListBox2
        '
        Me.ListBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.Location = New System.Drawing.Point(188, 151)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(446, 212)
        Me.ListBox2.TabIndex = 2
        '
        'ListBox1
        '
        Me.ListBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(12, 151)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(145, 186)
        Me.ListBox1.TabIndex = 1
        '
        'UbuntuGroupBox1
        '
        Me.UbuntuGroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UbuntuGroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.UbuntuGroupBox1.Controls.Add(Me.UbuntuButtonOrange2)
        Me.UbuntuGroupBox1.Controls.Add(Me.UbuntuTextBox2)
        Me.UbuntuGroupBox1.Controls.Add(Me.Label2)
        Me.UbuntuGroupBox1.Controls.Add(Me.UbuntuButtonOrange1)
        Me.UbuntuGroupBox1.Controls.Add(Me.UbuntuTextBox1)
        Me.UbuntuGroupBox1.Controls.Add(Me.Label1)
        Me.UbuntuGroupBox1.Location = New System.Drawing.Point(12, 39)
        Me.UbuntuGroupBox1.Name = "UbuntuGroupBox1"
        Me.UbuntuGroupBox1.Size = New System.Drawing.Size(703, 106)
        Me.UbuntuGroupBox1.TabIndex = 0
        Me.UbuntuGroupBox1.Text = "Settings"
        '
        'UbuntuButtonOrange2
        '
        Me.UbuntuButtonOrange2.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.UbuntuButtonOrange2.BackColor = System.Drawing.Color.Transparent
        Me.UbuntuButtonOrange2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(86, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.UbuntuButtonOrange2.Location = New System.Drawing.Point(668, 71)
        Me.UbuntuButtonOrange2.Name = "UbuntuButtonOrange2"
        Me.UbuntuButtonOrange2.Size = New System.Drawing.Size(31, 23)
        Me.UbuntuButtonOrange2.TabIndex = 5
        Me.UbuntuButtonOrange2.Text = "..."
        '
        'UbuntuTextBox2
        '
        Me.UbuntuTextBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UbuntuTextBox2.BackColor = System.Drawing.Color.White
        Me.UbuntuTextBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.UbuntuTextBox2.Location = New System.Drawing.Point(89, 69)
        Me.UbuntuTextBox2.MaxLength = 32767
        Me.UbuntuTextBox2.Name = "UbuntuTextBox2"
        Me.UbuntuTextBox2.Size = New System.Drawing.Size(574, 26)
        Me.UbuntuTextBox2.TabIndex = 4
        Me.UbuntuTextBox2.TextAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.UbuntuTextBox2.UseSystemPasswordChar = False
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 74)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Extarcting folder:"
        '
        'UbuntuButtonOrange1
        '
        Me.UbuntuButtonOrange1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.UbuntuButtonOrange1.BackColor = System.Drawing.Color.Transparent
        Me.UbuntuButtonOrange1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(86, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.UbuntuButtonOrange1.Location = New System.Drawing.Point(668, 31)
        Me.UbuntuButtonOrange1.Name = "UbuntuButtonOrange1"
        Me.UbuntuButtonOrange1.Size = New System.Drawing.Size(31, 23)
        Me.UbuntuButtonOrange1.TabIndex = 2
        Me.UbuntuButtonOrange1.Text = "..."
        '
        'UbuntuTextBox1
        '
        Me.UbuntuTextBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UbuntuTextBox1.BackColor = System.Drawing.Color.White
        Me.UbuntuTextBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.UbuntuTextBox1.Location = New System.Drawing.Point(89, 29)
        Me.UbuntuTextBox1.MaxLength = 32767
        Me.UbuntuTextBox1.Name = "UbuntuTextBox1"
        Me.UbuntuTextBox1.Size = New System.Drawing.Size(574, 26)
        Me.UbuntuTextBox1.TabIndex = 1
        Me.UbuntuTextBox1.TextAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.UbuntuTextBox1.UseSystemPasswordChar = False
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Game's data.win:"
        '
        'UbuntuButtonGray5
        '
        Me.UbuntuButtonGray5.BackColor = System.Drawing.Color.Transparent
        Me.UbuntuButtonGray5.Enabled = False
        Me.UbuntuButtonGray5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(82, Byte), Integer))
        Me.UbuntuButtonGray5.Location = New System.Drawing.Point(12, 343)
        Me.UbuntuButtonGray5.Name = "UbuntuButtonGray5"
        Me.UbuntuButtonGray5.Size = New System.Drawing.Size(145, 23)
        Me.UbuntuButtonGray5.TabIndex = 16
        Me.UbuntuButtonGray5.Text = "Back to root"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(727, 381)
        Me.Controls.Add(Me.UbuntuTheme1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GM Editor"
        Me.TransparencyKey = System.Drawing.Color.Fuchsia
        Me.UbuntuTheme1.ResumeLayout(False)
        Me.UbuntuTheme1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UbuntuGroupBox1.ResumeLayout(False)
        Me.UbuntuGroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UbuntuTheme1 As GM_Editor.UbuntuTheme
    Friend WithEvents UbuntuButtonOrange5 As GM_Editor.UbuntuButtonOrange
    Friend WithEvents UbuntuButtonOrange4 As GM_Editor.UbuntuButtonOrange
    Friend WithEvents UbuntuButtonOrange3 As GM_Editor.UbuntuButtonOrange
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents UbuntuGroupBox1 As GM_Editor.UbuntuGroupBox
    Friend WithEvents UbuntuButtonOrange2 As GM_Editor.UbuntuButtonOrange
    Friend WithEvents UbuntuTextBox2 As GM_Editor.UbuntuTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents UbuntuButtonOrange1 As GM_Editor.UbuntuButtonOrange
    Friend WithEvents UbuntuTextBox1 As GM_Editor.UbuntuTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents UbuntuButtonOrange6 As GM_Editor.UbuntuButtonOrange
    Friend WithEvents UbuntuButtonGray1 As GM_Editor.UbuntuButtonGray
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents UbuntuControlBox1 As GM_Editor.UbuntuControlBox
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents UbuntuButtonGray3 As GM_Editor.UbuntuButtonGray
    Friend WithEvents UbuntuButtonGray2 As GM_Editor.UbuntuButtonGray
    Friend WithEvents UbuntuButtonOrange7 As GM_Editor.UbuntuButtonOrange
    Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog3 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents UbuntuButtonGray4 As GM_Editor.UbuntuButtonGray
    Friend WithEvents BackgroundWorker3 As System.ComponentModel.BackgroundWorker
    Friend WithEvents UbuntuCheckBox1 As GM_Editor.UbuntuCheckBox
    Friend WithEvents UbuntuButtonGray5 As GM_Editor.UbuntuButtonGray

End Class
