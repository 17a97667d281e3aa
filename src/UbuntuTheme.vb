''' <summary>
''' The theme controls of GM Editor's windows: dark, with light text and orange accents. Each one
''' paints itself and may take a Transparent BackColor.
''' </summary>
Public MustInherit Class UbuntuControl
    Inherits Control

    ''' <summary>
    ''' Orange fills the strip under the title bar, the close circle, the orange button face, group
    ''' box headings, a focused text box's frame and the check mark. Bar fills the title bar and the
    ''' group box header and draws the control box glyphs.
    ''' </summary>
    Protected Shared ReadOnly Orange As Color = Color.FromArgb(233, 84, 32)
    Protected Shared ReadOnly Bar As Color = Color.FromArgb(60, 59, 55)

    Sub New()
        ' UserPaint with AllPaintingInWmPaint leaves all drawing to OnPaint, and
        ' OptimizedDoubleBuffer keeps it from flickering. ResizeRedraw repaints the whole control
        ' on a resize, which the subclasses need because they lay out their drawing from Width and
        ' Height. SupportsTransparentBackColor is what lets BackColor be set to Transparent at
        ' all.
        SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
    End Sub

    ''' <summary>
    ''' Text is always centred vertically in bounds and cut with an ellipsis when it does not fit,
    ''' in the control's own Font. Callers pass only the horizontal placement.
    ''' </summary>
    Protected Sub DrawText(ByVal g As Graphics, ByVal text As String, ByVal bounds As Rectangle, ByVal color As Color, ByVal flags As TextFormatFlags)
        TextRenderer.DrawText(g, text, Font, bounds, color, flags Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
    End Sub
End Class

''' <summary>
''' Fills the borderless form: a title bar showing Text, by which the form is dragged. The controls
''' on it take its light ForeColor.
''' </summary>
Public Class UbuntuTheme
    Inherits UbuntuControl

    ''' <summary>
    ''' This is the height of the title bar. It is painted over rows 0 to 27, the orange strip over
    ''' rows 28 and 29, and only a press above row 28 starts a drag.
    ''' </summary>
    Const Title As Integer = 28
    ''' <summary>
    ''' This is the point in this control where the left button went down on the title bar; it is
    ''' Nothing while no drag is under way.
    ''' </summary>
    Private grip As Point?

    Sub New()
        ForeColor = Color.FromArgb(223, 219, 210)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        e.Graphics.Clear(BackColor)
        e.Graphics.FillRectangle(New SolidBrush(Bar), 0, 0, Width, Title)
        e.Graphics.FillRectangle(New SolidBrush(Orange), 0, Title, Width, 2)
        DrawText(e.Graphics, Text, New Rectangle(8, 0, Width - 16, Title), ForeColor, TextFormatFlags.Left)
        ' The rectangle uses Width - 1 and Height - 1 because the pen draws on the edge pixels;
        ' using Width itself would put the right and bottom lines outside the control.
        e.Graphics.DrawRectangle(Pens.Black, 0, 0, Width - 1, Height - 1)
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        ' Presses with another button or below the title bar set no grip, so they never move the
        ' form.
        If e.Button = MouseButtons.Left And e.Y < Title Then grip = e.Location
        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        If grip.HasValue Then
            Dim f As Form = FindForm()
            ' The form moves by the mouse's offset from the grab point, which keeps that point
            ' under the pointer. For example, with grip (100, 10) and the mouse at (130, 15), the
            ' form moves 30 pixels right and 5 down.
            f.Location = New Point(f.Left + e.X - grip.Value.X, f.Top + e.Y - grip.Value.Y)
        End If
        MyBase.OnMouseMove(e)
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        grip = Nothing
        MyBase.OnMouseUp(e)
    End Sub
End Class

''' <summary>
''' The minimize, maximize / restore and close buttons of the form it sits on.
''' </summary>
Public Class UbuntuControlBox
    Inherits UbuntuControl

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        ' The width is split into three equal cells, each with a 16-pixel circle centred in it.
        ' For Width 75, w is 25 and the circles start at x 4, 29 and 54.
        Dim w As Integer = Width \ 3
        Dim glyph As Pen = New Pen(Bar, 1.5F)
        For i As Integer = 0 To 2
            Dim r As New Rectangle(i * w + (w - 16) \ 2, (Height - 16) \ 2, 16, 16)
            e.Graphics.FillEllipse(New SolidBrush(If(i = 2, Orange, Color.FromArgb(160, 158, 152))), r)
            ' This shrinks the circle's bounds to a 6-pixel square at its middle, where the glyph
            ' goes: a line along the bottom, the square's outline, or a cross.
            r.Inflate(-5, -5)
            Select Case i
                Case 0 : e.Graphics.DrawLine(glyph, r.Left, r.Bottom, r.Right, r.Bottom)
                Case 1 : e.Graphics.DrawRectangle(glyph, r)
                Case 2 : e.Graphics.DrawLine(glyph, r.Left, r.Top, r.Right, r.Bottom) : e.Graphics.DrawLine(glyph, r.Left, r.Bottom, r.Right, r.Top)
            End Select
        Next
    End Sub

    Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
        Dim f As Form = FindForm()
        ' The cell under the pointer picks the action. For Width 75, a click at x 55 gives 55 \ 25
        ' = 2 and closes the form; any pixels left over past the third cell also fall to Case
        ' Else.
        Select Case e.X \ (Width \ 3)
            Case 0 : f.WindowState = FormWindowState.Minimized
            Case 1 : f.WindowState = If(f.WindowState = FormWindowState.Maximized, FormWindowState.Normal, FormWindowState.Maximized)
            Case Else : f.Close()
        End Select
        MyBase.OnMouseClick(e)
    End Sub
End Class

''' <summary>
''' A button of the theme, drawn in its face colour, or grayed out while disabled.
''' </summary>
Public MustInherit Class UbuntuButton
    Inherits UbuntuControl

    ''' <summary>
    ''' This is the colour at the bottom of the gradient. The top is this colour lightened by 30 %,
    ''' and the frame is this colour darkened by 10 %.
    ''' </summary>
    Private ReadOnly face As Color

    Protected Sub New(ByVal face As Color)
        Me.face = face
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim r As New Rectangle(0, 0, Width - 1, Height - 1)
        ' Angle 90 runs the gradient from top to bottom. A disabled button goes from Gainsboro to
        ' Silver instead, with a DarkGray frame and gray text.
        Using b As New Drawing2D.LinearGradientBrush(r, If(Enabled, ControlPaint.Light(face, 0.3F), Color.Gainsboro), If(Enabled, face, Color.Silver), 90.0F)
            e.Graphics.FillRectangle(b, r)
        End Using
        e.Graphics.DrawRectangle(If(Enabled, New Pen(ControlPaint.Dark(face, 0.1F)), Pens.DarkGray), r)
        DrawText(e.Graphics, Text, r, If(Enabled, Color.White, Color.Gray), TextFormatFlags.HorizontalCenter)
    End Sub

    Protected Overrides Sub OnEnabledChanged(ByVal e As EventArgs)
        ' The button repaints at once, so its face switches between its colour and gray as soon as
        ' Enabled changes.
        Invalidate()
        MyBase.OnEnabledChanged(e)
    End Sub
End Class

Public Class UbuntuButtonOrange
    Inherits UbuntuButton

    Sub New()
        MyBase.New(Orange)
    End Sub
End Class

Public Class UbuntuButtonGray
    Inherits UbuntuButton

    Sub New()
        MyBase.New(Color.FromArgb(95, 94, 90))
    End Sub
End Class

''' <summary>
''' A framed container with its Text as a header.
''' </summary>
Public Class UbuntuGroupBox
    Inherits UbuntuControl

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        e.Graphics.FillRectangle(New SolidBrush(Bar), 0, 0, Width, 22)
        DrawText(e.Graphics, Text, New Rectangle(6, 0, Width - 12, 22), Orange, TextFormatFlags.Left)
        e.Graphics.DrawRectangle(New Pen(Bar), 0, 0, Width - 1, Height - 1)
    End Sub
End Class

''' <summary>
''' A framed text field; Text, MaxLength, TextAlignment and UseSystemPasswordChar are those of the
''' field inside it.
''' </summary>
Public Class UbuntuTextBox
    Inherits UbuntuControl

    ''' <summary>
    ''' The inner field has no border, so the only frame is the one this control paints around it.
    ''' </summary>
    Private ReadOnly box As New TextBox With {.BorderStyle = BorderStyle.None}

    Sub New()
        Controls.Add(box)
    End Sub

    Public Overrides Property Text As String
        Get
            Return box.Text
        End Get
        Set(ByVal value As String)
            box.Text = value
        End Set
    End Property

    Public Property MaxLength As Integer
        Get
            Return box.MaxLength
        End Get
        Set(ByVal value As Integer)
            box.MaxLength = value
        End Set
    End Property

    Public Property TextAlignment As HorizontalAlignment
        Get
            Return box.TextAlign
        End Get
        Set(ByVal value As HorizontalAlignment)
            box.TextAlign = value
        End Set
    End Property

    Public Property UseSystemPasswordChar As Boolean
        Get
            Return box.UseSystemPasswordChar
        End Get
        Set(ByVal value As Boolean)
            box.UseSystemPasswordChar = value
        End Set
    End Property

    Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
        ' The field is centred vertically with a 5-pixel margin at left and right. At Height 30
        ' with a field 20 high, it sits at y 5.
        box.SetBounds(5, (Height - box.Height) \ 2, Width - 10, box.Height)
        MyBase.OnLayout(e)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        box.BackColor = BackColor
        e.Graphics.DrawRectangle(New Pen(If(box.Focused, Orange, Color.DarkGray)), 0, 0, Width - 1, Height - 1)
    End Sub
End Class

''' <summary>
''' A check box toggled by a click, raising CheckedChanged when Checked changes.
''' </summary>
Public Class UbuntuCheckBox
    Inherits UbuntuControl

    Public Event CheckedChanged(ByVal sender As Object)
    Private value As Boolean

    Public Property Checked As Boolean
        Get
            Return value
        End Get
        Set(ByVal v As Boolean)
            ' Setting the value the box already has does nothing: there is no repaint and no
            ' CheckedChanged.
            If v <> value Then
                value = v
                Invalidate()
                RaiseEvent CheckedChanged(Me)
            End If
        End Set
    End Property

    Protected Overrides Sub OnClick(ByVal e As EventArgs)
        Checked = Not Checked
        MyBase.OnClick(e)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        ' A 12-pixel box is centred vertically at the left. When checked, an orange square inset 3
        ' pixels (6 pixels wide) fills it, and the text starts at x 16.
        Dim r As New Rectangle(0, (Height - 12) \ 2, 12, 12)
        e.Graphics.FillRectangle(Brushes.White, r)
        e.Graphics.DrawRectangle(Pens.DarkGray, r)
        If value Then
            r.Inflate(-3, -3)
            e.Graphics.FillRectangle(New SolidBrush(Orange), r)
        End If
        DrawText(e.Graphics, Text, New Rectangle(16, 0, Width - 16, Height), ForeColor, TextFormatFlags.Left)
    End Sub
End Class
