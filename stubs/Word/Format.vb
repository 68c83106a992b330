' Stands in for Word (a host program this machine lacks): the window, view, pane, page setup, font,
' paragraph, tab stop, row, column, cell, border, shading and shape settings the program makes.
' They are accepted and none is kept; each part asked for is this same object.
Public Class Format
    Public Name, Size, Bold, Color, Alignment, VerticalAlignment, Active, Orientation, TopMargin, BottomMargin, LeftMargin,
        RightMargin, Gutter, HeaderDistance, FooterDistance, PageWidth, PageHeight, FirstPageTray, OtherPagesTray, SectionStart,
        OddAndEvenPagesHeaderFooter, DifferentFirstPageHeaderFooter, SuppressEndnotes, MirrorMargins, TwoPagesOnOne, GutterPos,
        SplitSpecial, [Type], SeekView, HeightRule, Height, PreferredWidth, LineStyle, LineWidth, Shadow, Texture,
        ForegroundPatternColor, BackgroundPatternColor, RGB, Visible As Object
    Public View As Format = Me, Panes As Format = Me, ActivePane As Format = Me, LineNumbering As Format = Me,
        TabStops As Format = Me, Shading As Format = Me, Borders As Format = Me, Fill As Format = Me,
        ForeColor As Format = Me, Line As Format = Me

    Public Function Item(Index As Object) As Format
        Return Me
    End Function

    Public Function AddShape([Type] As Object, Left As Object, Top As Object, Width As Object, Height As Object) As Format
        Return Me
    End Function

    Public Sub Add(Position As Object, Alignment As Object, Leader As Object)
    End Sub

    Public Sub ClearAll()
    End Sub

    Public Sub Close()
    End Sub

    Public Sub [Select]()
    End Sub

    Public Sub Solid()
    End Sub

    Public Sub ZOrder(ZOrderCmd As Object)
    End Sub
End Class
