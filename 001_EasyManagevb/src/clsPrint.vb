''' <summary>
''' Draws report text and lines onto the page in e, which must be set before any drawing or height
''' call. A shared Y cursor and X/Y offsets, 25 by default, are added to every position: row methods
''' draw and then move Y down by one font height, and OffsetsZero or OffsetsRestore switch the
''' margin off or on. PrintNumber right-aligns a value so that its last MeasureExclude characters
''' start at X, and it draws nothing when the string is shorter than that. PrintTitle sets Y to the
''' top margin or 75, whichever is smaller, before drawing the title. Fonts created inside a method
''' are disposed before it returns.
''' </summary>
Public Class clsPrint

    Public e As System.Drawing.Printing.PrintPageEventArgs

    Private Const conTitleFontName As String = "Microsoft Sans Serif"
    Private Const conOffset As Short = 25
    Private mFontLittlest As New Font(conTitleFontName, 7)
    Private mFontSmall As New Font(conTitleFontName, 8)
    Private mFontNormal As New Font(conTitleFontName, 9)
    Private mFontBold As New Font(conTitleFontName, 9, FontStyle.Bold)

    Private Xoffset As Short = conOffset
    Private Y As Short = 0
    Private Yoffset As Short = conOffset

    Public ReadOnly Property GetBoldFont() As Font
        Get
            Return mFontBold
        End Get
    End Property
    Public ReadOnly Property GetFontHeight() As Short
        Get
            Return mFontNormal.GetHeight(e.Graphics)
        End Get
    End Property
    Public ReadOnly Property GetLittlestFont() As Font
        Get
            Return mFontLittlest
        End Get
    End Property
    Public ReadOnly Property GetSmallFont() As Font
        Get
            Return mFontSmall
        End Get
    End Property
    Public WriteOnly Property SetFont() As Object
        Set(ByVal Value As Object)
            mFontNormal = Value
        End Set
    End Property
    Public WriteOnly Property SetXoffset() As Object
        Set(ByVal Value As Object)
            Xoffset = Value
        End Set
    End Property
    Public Property Ypos() As Short
        Get
            Return Y
        End Get
        Set(ByVal Value As Short)
            Y = Value
        End Set
    End Property
    Public Sub LastYpos(ByRef fnt As Font)
        Y = Y - fnt.GetHeight(e.Graphics)
    End Sub
    Public Sub LastYpos()
        Y = Y - mFontNormal.GetHeight(e.Graphics)
    End Sub
    Public Sub NextYpos(ByRef fnt As Font)
        Y = Y + fnt.GetHeight(e.Graphics)
    End Sub
    Public Sub NextYpos()
        Y = Y + mFontNormal.GetHeight(e.Graphics)
    End Sub
    Public Sub OffsetsRestore()
        Xoffset = conOffset
        Yoffset = conOffset
    End Sub
    Public Sub OffsetsZero()
        Xoffset = 0
        Yoffset = 0
    End Sub
    Public Sub PrintActualLine()
        Me.PrintShortLine(conOffset, e.MarginBounds.Right + 75)
    End Sub
    Public Sub PrintActualLineSeparator()

        Dim sglY As Short = Y + Yoffset + mFontNormal.GetHeight(e.Graphics) / 2

        e.Graphics.DrawLine(Pens.Black, conOffset, sglY, e.MarginBounds.Right + 75, sglY)
    End Sub
    Public Sub PrintHeading(ByRef Buf() As String, ByRef Xpos() As Short)

        Dim fntBold As New Font(conTitleFontName, 10, FontStyle.Bold)

        PrintRowBuf(fntBold, Buf, Xpos)
        fntBold.Dispose()

    End Sub
    Public Sub PrintNumber(ByRef fnt As Font, ByRef sss As String, ByRef X As Short, ByVal MeasureExclude As Short)

        Dim sizfMeasure As New SizeF

        If Len(sss) < MeasureExclude Then
            Exit Sub
        End If

        sizfMeasure = e.Graphics.MeasureString(Left(sss, Len(sss) - MeasureExclude), fnt)

        e.Graphics.DrawString(sss, fnt, Brushes.Black, X + Xoffset - sizfMeasure.Width, Y + Yoffset)
    End Sub
    Public Sub PrintNumber(ByRef sss As String, ByRef X As Short, ByVal MeasureExclude As Short)

        Dim sizfMeasure As New SizeF

        If Len(sss) < MeasureExclude Then
            Exit Sub
        End If

        sizfMeasure = e.Graphics.MeasureString(Left(sss, Len(sss) - MeasureExclude), mFontNormal)

        e.Graphics.DrawString(sss, mFontNormal, Brushes.Black, X + Xoffset - sizfMeasure.Width, Y + Yoffset)
    End Sub
    Public Sub PrintPeriod(ByRef fnt As Font, ByRef sss As String, ByRef X As Short)
        PrintNumber(fnt, sss, X, 4)
    End Sub
    Public Sub PrintPeriod(ByRef sss As String, ByRef X As Short)
        PrintNumber(sss, X, 4)
    End Sub
    Public Sub PrintRow(ByRef fnt As Font, ByRef Buf As String, ByRef Xpos As Short)
        PrintString(fnt, Buf, Xpos)
        NextYpos(fnt)
    End Sub
    Public Sub PrintRow(ByRef Buf As String, ByRef xpos As Short)
        PrintString(mFontNormal, Buf, xpos)
        NextYpos(mFontNormal)
    End Sub
    Public Sub PrintRowBuf(ByRef fnt As Font, ByRef Buf() As String, ByRef Xpos() As Short)

        Dim I As Short

        For I = 0 To UBound(Buf)
            If Buf(I).Length > 0 Then
                PrintString(fnt, Buf(I), Xpos(I))
            End If
        Next
        NextYpos(fnt)
    End Sub
    Public Sub PrintRowBuf(ByRef Buf() As String, ByRef Xpos() As Short)
        PrintRowBuf(mFontNormal, Buf, Xpos)
    End Sub
    Public Sub PrintRunOn()

        Dim fntBold As New Font(conTitleFontName, 10)

        PrintString(fntBold, Now, 0)
        NextYpos(fntBold)
        NextYpos(fntBold)
        fntBold.Dispose()
    End Sub
    Public Sub PrintShortLine(ByVal sglStart As Short, ByVal sglEnd As Short)
        e.Graphics.DrawLine(Pens.Black, sglStart, Y + Yoffset, sglEnd, Y + Yoffset)
    End Sub

    Public Sub PrintString(ByVal fnt As Font, ByVal sss As String, ByVal X As Short)
        e.Graphics.DrawString(sss, fnt, Brushes.Black, X + Xoffset, Y + Yoffset)
    End Sub
    Public Sub PrintString(ByVal sss As String, ByVal Xpos As Short)
        e.Graphics.DrawString(sss, mFontNormal, Brushes.Black, Xpos + Xoffset, Ypos + Yoffset)
    End Sub
    Public Sub PrintString(ByVal sss As String, ByVal Xstart As Short, ByVal Xend As Short)
        Dim rctfClient As New RectangleF
        rctfClient.X = Xstart + Xoffset
        rctfClient.Width = Xend - Xstart
        rctfClient.Y = Y + Yoffset
        rctfClient.Height = mFontNormal.GetHeight(e.Graphics)
        e.Graphics.DrawString(sss, mFontNormal, Brushes.Black, rctfClient)
    End Sub
    Public Sub PrintTitle(ByRef CompanyName As String, ByRef TitleBuf As String, ByVal xpos As Short)
        InternalPrintTitle(CompanyName, TitleBuf, xpos, Math.Min(e.MarginBounds.Top, conOffset * 3))
    End Sub
    Private Sub InternalPrintTitle(ByRef CompanyName As String, ByRef TitleBuf As String, ByVal xPos As Short, ByVal yPos As Short)

        Dim CompanyNameFont As New Font(conTitleFontName, 12)
        Dim TitleFont As New Font(conTitleFontName, 16, FontStyle.Bold)

        Y = yPos
        If CompanyName.Length > 0 Then
            PrintString(CompanyNameFont, CompanyName, 0)
        End If
        PrintString(TitleFont, TitleBuf, xPos)
        NextYpos(TitleFont)
        CompanyNameFont.Dispose() : TitleFont.Dispose()
    End Sub
End Class
