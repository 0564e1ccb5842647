' Gives tool strips and menus a flat white look on top of the system renderer: each override fills
' the item's area or sets a color, then most hand off to the base renderer so its standard drawing
' lands on top.
Namespace NordeRia
Public Class NewClasses
    Inherits ToolStripSystemRenderer

    Protected Overrides Sub OnRenderSeparator(e As ToolStripSeparatorRenderEventArgs)
        If Not e.Vertical Then
            ' Only horizontal separators get a white backing; the base call then draws the
            ' separator line over it.
            e.Graphics.FillRectangle(Brushes.White, New Rectangle(Point.Empty, e.Item.Size))
        End If
        MyBase.OnRenderSeparator(e)
    End Sub

    Protected Overrides Sub OnRenderToolStripBackground(e As ToolStripRenderEventArgs)
        ' Base is not called, so the system background is never painted.
        e.Graphics.FillRectangle(Brushes.Transparent, e.AffectedBounds)
    End Sub

    Protected Overrides Sub OnRenderToolStripBorder(e As ToolStripRenderEventArgs)
        ' Exact type match: derived strips such as MenuStrip or StatusStrip fail it and keep the
        ' system border.
        If e.ToolStrip.[GetType]() Is GetType(ToolStrip) Then
            e.Graphics.FillRectangle(Brushes.Transparent, e.AffectedBounds)
        Else
            MyBase.OnRenderToolStripBorder(e)
        End If
    End Sub

    Protected Overrides Sub OnRenderItemText(e As ToolStripItemTextRenderEventArgs)
        ' Forced to black whether or not the item is enabled.
        e.TextColor = Color.Black
        MyBase.OnRenderItemText(e)
    End Sub

    Protected Overrides Sub OnRenderMenuItemBackground(e As ToolStripItemRenderEventArgs)
        ' Highlighted items get AliceBlue and the rest white, filled from the item's own origin.
        If e.Item.Selected Then
            e.Graphics.FillRectangle(Brushes.AliceBlue, New Rectangle(Point.Empty, e.Item.Size))
        Else
            e.Graphics.FillRectangle(Brushes.White, New Rectangle(Point.Empty, e.Item.Size))
        End If

        MyBase.OnRenderItemBackground(e)
    End Sub

    Protected Overrides Sub OnRenderArrow(e As ToolStripArrowRenderEventArgs)
        If e.Item.Enabled Then
            e.ArrowColor = Color.Black
        Else
            e.ArrowColor = Color.Gray
        End If

        MyBase.OnRenderArrow(e)
    End Sub
End Class
End Namespace
