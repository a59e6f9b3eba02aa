''' <summary>
''' Shows its Text, one or two lines, with a small plus and a small minus button at its right. A
''' press on the text area raises the control's own mouse events; a press on a button raises
''' PlusClick or MinusClick with the control itself as sender.
''' </summary>
Public Class myPlusMinusButton
    Inherits Control

    Public Event PlusClick As EventHandler
    Public Event MinusClick As EventHandler

    Private WithEvents btnPlus As New Button
    Private WithEvents btnMinus As New Button

    Public Sub New()
        SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
        For Each btn As Button In New Button() {btnPlus, btnMinus}
            btn.FlatStyle = FlatStyle.Flat
            btn.TabStop = False
            btn.Font = New Font("Microsoft Sans Serif", 7)
            Controls.Add(btn)
        Next
        btnPlus.Text = "+"
        btnMinus.Text = "-"
    End Sub

    Public Property ButtonPlusText() As String
        Get
            Return btnPlus.Text
        End Get
        Set(ByVal value As String)
            btnPlus.Text = value
        End Set
    End Property

    Public Property ButtonMinusText() As String
        Get
            Return btnMinus.Text
        End Get
        Set(ByVal value As String)
            btnMinus.Text = value
        End Set
    End Property

    Public Property ButtonBackColor() As Color
        Get
            Return btnPlus.BackColor
        End Get
        Set(ByVal value As Color)
            btnPlus.BackColor = value
            btnMinus.BackColor = value
        End Set
    End Property

    Public Property ButtonForeColor() As Color
        Get
            Return btnPlus.ForeColor
        End Get
        Set(ByVal value As Color)
            btnPlus.ForeColor = value
            btnMinus.ForeColor = value
        End Set
    End Property

    ''' <summary>
    ''' The text area, left of the buttons, so that fitting the font to it leaves the buttons out.
    ''' </summary>
    Public Overrides ReadOnly Property DisplayRectangle() As Rectangle
        Get
            Return New Rectangle(0, 0, Math.Max(0, ClientSize.Width - ButtonSide()), ClientSize.Height)
        End Get
    End Property

    Private Function ButtonSide() As Integer
        Return Math.Max(12, ClientSize.Height \ 2)
    End Function

    Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
        MyBase.OnLayout(e)
        Dim nSide As Integer = ButtonSide()
        btnPlus.SetBounds(ClientSize.Width - nSide, 0, nSide, ClientSize.Height \ 2)
        btnMinus.SetBounds(ClientSize.Width - nSide, ClientSize.Height \ 2, nSide, ClientSize.Height - ClientSize.Height \ 2)
    End Sub

    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        MyBase.OnTextChanged(e)
        Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        TextRenderer.DrawText(e.Graphics, Text, Font, DisplayRectangle, ForeColor, _
                              TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.WordBreak)
    End Sub

    Private Sub btnPlus_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPlus.Click
        RaiseEvent PlusClick(Me, e)
    End Sub

    Private Sub btnMinus_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMinus.Click
        RaiseEvent MinusClick(Me, e)
    End Sub
End Class
