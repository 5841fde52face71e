' Stand-in for the Dotnetrix TabControlEX controls, which are not to be had here: a TabControl and
' TabPage with the members the designer sets, drawing flat tabs in the chosen colours.
Namespace Dotnetrix.Controls

    Public Enum TabAppearanceEX
        Normal
        FlatTab
    End Enum

    Public Class TabControlEX
        Inherits TabControl

        Private hot As Integer = -1

        Public Property FlatBorderColor As Color = SystemColors.ControlDark
        Public Property HotColor As Color = SystemColors.Highlight
        Public Property SelectedTabColor As Color = SystemColors.Control
        Public Property UseVisualStyles As Boolean = True

        Private appearanceValue As TabAppearanceEX = TabAppearanceEX.Normal
        Public Shadows Property Appearance As TabAppearanceEX
            Get
                Return appearanceValue
            End Get
            Set(ByVal value As TabAppearanceEX)
                appearanceValue = value
                DrawMode = If(value = TabAppearanceEX.FlatTab, TabDrawMode.OwnerDrawFixed, TabDrawMode.Normal)
            End Set
        End Property

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim index As Integer = -1
            For i As Integer = 0 To TabCount - 1
                If GetTabRect(i).Contains(e.Location) Then index = i
            Next
            If index <> hot Then hot = index : Invalidate()
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            MyBase.OnMouseLeave(e)
            hot = -1
            Invalidate()
        End Sub

        Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
            Dim back As Color = If(e.Index = SelectedIndex, SelectedTabColor, BackColor)
            Using brush As New SolidBrush(back), pen As New Pen(FlatBorderColor)
                e.Graphics.FillRectangle(brush, e.Bounds)
                e.Graphics.DrawRectangle(pen, e.Bounds.X, e.Bounds.Y, e.Bounds.Width - 1, e.Bounds.Height - 1)
            End Using
            TextRenderer.DrawText(e.Graphics, TabPages(e.Index).Text, Font, e.Bounds, If(e.Index = hot, HotColor, ForeColor))
            MyBase.OnDrawItem(e)
        End Sub
    End Class

    Public Class TabPageEX
        Inherits TabPage
    End Class
End Namespace
