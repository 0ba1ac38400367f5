' Provides a PrintDocument that typesets pages through a movable current point. Callers set Units,
' margins, font attributes and colours, then, inside a page's print handler, position with MoveA
' or MoveR and draw with SetText, Box, LineDraw, SolidBox or DrawImage. Positions are kept
' internally in hundredths of an inch, measured from the page's top-left corner. ToPrtUnits and
' ToUnits convert at the public boundary, and most public coordinates are relative to the margins.
' OnBeginPrint resets per-job state. OnPrintPage captures the page Graphics and margin bounds that
' every measuring and drawing call needs, so those calls are valid only while a page is being
' printed.
Imports System.Drawing.Printing

Public Class TypesetDocument
    Inherits PrintDocument


    ''' <summary>
    ''' The unit for every public position and size. CENTIINCHS is hundredths of an inch, which is
    ''' the internal unit, so it passes through both conversions unchanged.
    ''' </summary>
    Public Enum TYPESET_UNITS As Integer
        INCHES
        CENTIINCHS
        POINTS
        MILLIMETERS
        CENTIMETERS
        TWIPS
    End Enum

    ''' <summary>
    ''' Each value is the ASCII code of its letter, so none of them is zero. SetText relies on this
    ''' to tell an omitted Mode (Nothing, which is 0) from a real one.
    ''' </summary>
    Public Enum JUST_MODE As Byte
        LEFT = Asc("L")
        CENTER = Asc("C")
        RIGHT = Asc("R")
        NONE = Asc("N")
    End Enum

    ''' <summary>
    ''' The internal unit is 1/100 inch. Every conversion scales through inches using the constants
    ''' below.
    ''' </summary>
    Const UNITS_PER_INCH As Single = 100.0F
    ''' <summary>
    ''' 72.27 is the traditional printer's point, not the 72-per-inch point, so 72.27 POINTS
    ''' converts to exactly 100 internal units.
    ''' </summary>
    Const POINTS_PER_INCH As Single = 72.27F
    Const CM_PER_INCH As Single = 2.54F
    Const MM_PER_INCH As Single = 25.4F
    Const TWIPS_PER_INCH As Single = 1440

    Dim Prt As PrinterSettings		 ' the printer object 
    ''' <summary>
    ''' Holds the current font attributes. All measuring and drawing read PrintFont.Font, which is
    ''' rebuilt from these attributes when needed.
    ''' </summary>
    Dim PrintFont As New MyFont

    Private imgWatermark As Bitmap

    Private m_fgColor As Color
    Private m_bgColor As Color
    Private m_fillColor As Color
    ''' <summary>
    ''' Replaced on every OnPrintPage and used by Abort and EndDoc. It is Nothing until the first
    ''' page starts.
    ''' </summary>
    Private m_PrintPageEventArgs As Printing.PrintPageEventArgs
    ''' <summary>
    ''' The current page's Graphics. TextHeight, GetTextWid and every drawing call go through it, so
    ''' they need a page to have started.
    ''' </summary>
    Private m_gdiPage As Graphics

    Private m_PageSettngs As PageSettings

    Private m_Landscape As Boolean

    Private m_PageHeight As Single
    Private m_PageWidth As Single
    ''' <summary>
    ''' The margins are distances from the page edges in hundredths of an inch. OnPrintPage
    ''' recomputes them from the page's margin bounds.
    ''' </summary>
    Private m_LMargin As Single
    Private m_RMargin As Single
    Private m_TMargin As Single
    Private m_BMargin As Single
    Private m_PageBounds As Rectangle
    Private m_C As PointF			' Current cordinates (1/100) inches
    ''' <summary>
    ''' REdge and BEdge are the absolute X of the right margin and Y of the bottom margin. MoveA,
    ''' MoveR and PastBottom check against them.
    ''' </summary>
    Private REdge As Single
    Private BEdge As Single
    Private Page As Short				 ' Current print page no.
    Private m_BreakChr As Char			 '	Char used to denote break point in lines
    Private m_WordBreaks As String      '  Characters that can break a word

    Private PagesSet As Short		   ' Number of pages set
    Private data_set As Boolean			 ' true if data set in current page
    Private m_ErrCnt As Short			   ' Error count for debug - errors detected and fixed
    Private m_Abort As Boolean
    Private m_DisplayMode As Boolean
    ''' <summary>
    ''' m_PagesSpooled counts pages after the first one and wraps to 0 once it exceeds m_SpoolCnt.
    ''' </summary>
    Private m_SpoolCnt As Integer
    Private m_PagesSpooled As Integer

    Private m_ScaleMode As Integer
    Private m_ScaleWidth As Single
    Private m_ScaleHeight As Single
    Private lSize As Size

    Private m_Units As TYPESET_UNITS

    ''' <summary>
    ''' Converts a value in the caller's Units to hundredths of an inch; for example, 2.54 in
    ''' CENTIMETERS gives 2.54*100/2.54 = 100. An m_Units value outside the enum matches no Case and
    ''' returns 0.
    ''' </summary>
    Private Function ToPrtUnits(ByVal inunits As Single) As Single

        Select Case m_Units

            Case TYPESET_UNITS.CENTIINCHS
                Return (inunits)

            Case TYPESET_UNITS.INCHES
                Return (UNITS_PER_INCH * inunits)

            Case TYPESET_UNITS.POINTS
                Return (inunits * UNITS_PER_INCH / POINTS_PER_INCH)

            Case TYPESET_UNITS.CENTIMETERS
                Return (inunits * UNITS_PER_INCH / CM_PER_INCH)

            Case TYPESET_UNITS.MILLIMETERS
                Return (inunits * UNITS_PER_INCH / MM_PER_INCH)

            Case TYPESET_UNITS.TWIPS
                Return (inunits * UNITS_PER_INCH / TWIPS_PER_INCH)

        End Select

    End Function

    ''' <summary>
    ''' The inverse of ToPrtUnits. For example, 150 hundredths in MILLIMETERS gives 150*25.4/100 =
    ''' 38.1, and converting 38.1 back with ToPrtUnits returns 150.
    ''' </summary>
    Private Function ToUnits(ByVal prtunits As Single) As Single

        Select Case m_Units
            Case TYPESET_UNITS.CENTIINCHS
                Return (prtunits)

            Case TYPESET_UNITS.INCHES
                Return (prtunits / UNITS_PER_INCH)

            Case TYPESET_UNITS.POINTS
                Return (prtunits * POINTS_PER_INCH / UNITS_PER_INCH)

            Case TYPESET_UNITS.CENTIMETERS
                Return (prtunits * CM_PER_INCH / UNITS_PER_INCH)

            Case TYPESET_UNITS.MILLIMETERS
                Return (prtunits * MM_PER_INCH / UNITS_PER_INCH)

            Case TYPESET_UNITS.TWIPS
                Return (prtunits * TWIPS_PER_INCH / UNITS_PER_INCH)

        End Select

    End Function

    ''' <summary>
    ''' Runs once per print job, before the first page. It resets the counters, the abort flag, the
    ''' colours (black on white), the break characters and the font (Verdana 10, regular), so a
    ''' document can be printed again. The margins are zeroed here and then replaced by OnPrintPage.
    ''' Units is not reset, so it carries over between jobs.
    ''' </summary>
    Protected Overrides Sub OnBeginPrint(ByVal e As System.Drawing.Printing.PrintEventArgs)
        MyBase.OnBeginPrint(e)
        PrintFont.Font = New Font("Verdana", 10)
        PrintFont.Family = New FontFamily("Verdana")
        m_BreakChr = ";"
        m_WordBreaks = " ,)!]"

        Page = 0
        PagesSet = 0
        m_ScaleMode = 2
        PrintFont.Size = 10
        PrintFont.Bold = False
        PrintFont.Italic = False
        PrintFont.Strikeout = False
        PrintFont.Underline = False
        PrintFont.Transparent = True
        m_LMargin = 0
        m_RMargin = 0
        m_TMargin = 0
        m_BMargin = 0
        data_set = False
        m_ErrCnt = 0
        m_Abort = False
        m_SpoolCnt = 999999
        m_PagesSpooled = 0

        m_fgColor = Color.Black
        m_bgColor = Color.White
    End Sub

    Protected Overrides Sub OnEndPrint(ByVal e As System.Drawing.Printing.PrintEventArgs)
        MyBase.OnEndPrint(e)
        ' Disposes the font built during the job. The next job's OnBeginPrint assigns a new one
        ' before anything reads it.
        PrintFont.Font.Dispose()
    End Sub

    Public Property PrinterName() As String
        Get
            PrinterName = PrinterSettings.PrinterName
        End Get
        Set(ByVal Value As String)
            PrinterSettings.PrinterName = Value
        End Set
    End Property

    ''' <summary>
    ''' Each font setter marks PrintFont as changed, so the next read of PrintFont.Font builds a new
    ''' GDI+ Font with all current attributes.
    ''' </summary>
    Public Property FontBold() As Boolean
        Get
            FontBold = PrintFont.Bold
        End Get
        Set(ByVal Value As Boolean)
            PrintFont.Bold = Value
        End Set
    End Property


    Public Property FontTransparent() As Boolean
        Get
            FontTransparent = PrintFont.Transparent
        End Get
        Set(ByVal Value As Boolean)
            PrintFont.Transparent = Value
        End Set
    End Property

    Public Property FontUnderline() As Boolean
        Get
            FontUnderline = PrintFont.Underline
        End Get
        Set(ByVal Value As Boolean)
            PrintFont.Underline = Value
        End Set
    End Property

    Public Property FontStrikethru() As Boolean
        Get
            FontStrikethru = PrintFont.Strikeout
        End Get
        Set(ByVal Value As Boolean)
            PrintFont.Strikeout = Value
        End Set
    End Property

    Public Property FontItalic() As Boolean
        Get
            FontItalic = PrintFont.Italic
        End Get
        Set(ByVal Value As Boolean)
            PrintFont.Italic = Value
        End Set
    End Property

    Public Property FontSize() As Single
        Get
            FontSize = PrintFont.Size
        End Get
        Set(ByVal Value As Single)
            PrintFont.Size = Value
        End Set
    End Property

    ''' <summary>
    ''' The getter reports the name of the built font, which is Arial if the build fell back to the
    ''' default. The setter changes only the family. An unknown name makes the FontFamily
    ''' constructor throw; that exception is swallowed here, so the previous family stays.
    ''' </summary>
    Public Property FontName() As String
        Get
            FontName = PrintFont.Font.Name
        End Get
        Set(ByVal Value As String)
            Try
                Dim fam As New FontFamily(Value)
                PrintFont.Family = fam
            Catch ex As Exception
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Assigning a Font replaces the built font directly and leaves the family, size and style
    ''' fields alone. A later attribute change rebuilds the font and discards the assigned one.
    ''' </summary>
    Public Property PrtFont() As Font
        Get
            PrtFont = PrintFont.Font
        End Get
        Set(ByVal Value As Font)
            PrintFont.Font = Value
        End Set
    End Property

    ''' <summary>
    ''' Exposes the foreground colour as an OLE colour integer in 0x00BBGGRR order; for example,
    ''' Color.Red reads as 255.
    ''' </summary>
    Public Property Fore_Color() As Int32
        Get
            Fore_Color = ColorTranslator.ToOle(fgColor)
        End Get
        Set(ByVal Value As Int32)
            fgColor = ColorTranslator.FromOle(Value)
        End Set
    End Property

    Public Property Back_Color() As Int32
        Get
            Back_Color = ColorTranslator.ToOle(bgColor)
        End Get
        Set(ByVal Value As Int32)
            bgColor = ColorTranslator.FromOle(Value)
        End Set
    End Property

    ''' <summary>
    ''' The default colour for SetText's brush, for LineDraw when LineColor is 0, and for the Object
    ''' overload of Box.
    ''' </summary>
    Public Property fgColor() As Color
        Get
            fgColor = m_fgColor
        End Get
        Set(ByVal Value As Color)
            m_fgColor = Value
        End Set
    End Property

    Public Property bgColor() As Color
        Get
            bgColor = m_bgColor
        End Get
        Set(ByVal Value As Color)
            m_bgColor = Value
        End Set
    End Property

    ''' <summary>
    ''' A token from GetToken ends just after the first of these characters it finds, and keeps that
    ''' character.
    ''' </summary>
    Public Property WordBreakChrs() As String
        Get
            WordBreakChrs = m_WordBreaks
        End Get
        Set(ByVal Value As String)
            m_WordBreaks = Value
        End Set
    End Property

    ''' <summary>
    ''' Changing Units changes how every public position and size is read and written. Stored
    ''' margins and the current point are in hundredths, so their physical values do not change.
    ''' </summary>
    Public Property Units() As TYPESET_UNITS
        Get
            Units = m_Units
        End Get
        Set(ByVal Value As TYPESET_UNITS)
            m_Units = Value
        End Set
    End Property

    ''' <summary>
    ''' OnPrintPage increments this before the user's handler runs, so the first page reads 1.
    ''' </summary>
    Public Property PageNo() As Short
        Get
            PageNo = Page
        End Get
        Set(ByVal Value As Short)
            Page = Value
        End Set
    End Property

    Public Property LeftMargin() As Single
        Get
            LeftMargin = ToUnits(m_LMargin)
        End Get
        Set(ByVal Value As Single)
            Dim mm As Margins

            ' Stores the margin in hundredths, where the current page's positioning uses it at
            ' once. It also pushes all four margins into DefaultPageSettings; Margins takes whole
            ' numbers, so the values are converted to integers there.
            m_LMargin = ToPrtUnits(Value)
            mm = New Margins(m_LMargin, m_RMargin, m_TMargin, m_BMargin)
            Me.DefaultPageSettings.Margins = mm

        End Set
    End Property

    Public Property TopMargin() As Single
        Get
            TopMargin = ToUnits(m_TMargin)
        End Get
        Set(ByVal Value As Single)
            Dim mm As Margins

            m_TMargin = ToPrtUnits(Value)
            mm = New Margins(m_LMargin, m_RMargin, m_TMargin, m_BMargin)
            Me.DefaultPageSettings.Margins = mm
        End Set
    End Property

    Public Property RightMargin() As Single
        Get
            RightMargin = ToUnits(m_RMargin)
        End Get
        Set(ByVal Value As Single)
            Dim mm As Margins
            m_RMargin = ToPrtUnits(Value)
            mm = New Margins(m_LMargin, m_RMargin, m_TMargin, m_BMargin)
            Me.DefaultPageSettings.Margins = mm

            ' Moves REdge as well, so clamping and PageRight follow the new margin on the current
            ' page. It uses the bounds captured from the latest page.
            REdge = m_PageBounds.Width - m_RMargin
        End Set
    End Property

    Public Property BottomMargin() As Single
        Get
            BottomMargin = ToUnits(m_BMargin)
        End Get
        Set(ByVal Value As Single)
            Dim mm As Margins
            m_BMargin = ToPrtUnits(Value)
            mm = New Margins(m_LMargin, m_RMargin, m_TMargin, m_BMargin)
            Me.DefaultPageSettings.Margins = mm
            ' Moves BEdge for the same reason as REdge above; PastBottom and PageBottom use it.
            BEdge = m_PageBounds.Height - m_BMargin
        End Set
    End Property

    ReadOnly Property PageWidth() As Single
        Get
            ' Printable width in caller units. With 850 hundredths of page width and margins of
            ' 100 each, in INCHES it reads 6.5.
            PageWidth = ToUnits(m_PageBounds.Width - m_LMargin - m_RMargin)
        End Get
    End Property


    ReadOnly Property GetCurrentY() As Single
        Get
            ' Margin-relative, matching MoveA. With a top margin of 100 and m_C.Y of 250, in
            ' INCHES it reads 1.5.
            GetCurrentY = ToUnits(m_C.Y - m_TMargin)
        End Get
    End Property

    ReadOnly Property GetCurrentX() As Single
        Get
            GetCurrentX = ToUnits(m_C.X - m_LMargin)
        End Get
    End Property

    ReadOnly Property PageBottom() As Single
        Get
            ' Distance from the top margin to the bottom margin edge, in the same frame as
            ' GetCurrentY, so the two can be compared directly.
            PageBottom = ToUnits(BEdge - m_TMargin)
        End Get
    End Property

    ReadOnly Property PageRight() As Single
        Get
            ' Right margin edge relative to the left margin. SetText uses it as the default right
            ' limit of a text field.
            PageRight = ToUnits(REdge - m_LMargin)
        End Get
    End Property

    Public Property LandscapeOrientation() As Boolean
        Get
            LandscapeOrientation = m_Landscape
        End Get
        Set(ByVal Value As Boolean)
            m_Landscape = Value
            Me.DefaultPageSettings.Landscape = Value
        End Set
    End Property

    Public Property Abort() As Boolean
        Get
            Abort = m_Abort
        End Get
        Set(ByVal Value As Boolean)
            m_Abort = Value
            ' Uses the current page's event args once a page has started.
            ' Drawing calls check m_Abort and return early.
            If Not IsNothing(m_PrintPageEventArgs) Then m_PrintPageEventArgs.Cancel = Value
        End Set
    End Property

    Public Property SpoolCnt() As Integer
        Get
            SpoolCnt = m_SpoolCnt
        End Get
        Set(ByVal Value As Integer)
            m_SpoolCnt = Value
        End Set
    End Property
    ''' <summary>
    ''' The same printable height as PageBottom, but computed from the page bounds and both margins.
    ''' </summary>
    ReadOnly Property PageImageHeight() As Single
        Get
            Return (ToUnits(m_PageBounds.Height - m_TMargin - m_BMargin))
        End Get
    End Property

    ReadOnly Property PageImageWidth() As Single
        Get
            Return (ToUnits(m_PageBounds.Width - m_RMargin - m_LMargin))
        End Get
    End Property

    ''' <summary>
    ''' True when moving down by nValue (caller units) from the current Y would cross the bottom
    ''' margin edge. In INCHES with BEdge 1000 and Y 950, 0.6 gives 950+60 = 1010, which is greater
    ''' than 1000, so the result is True.
    ''' </summary>
    Public Function PastBottom(ByRef nValue As Single) As Boolean
        PastBottom = IIf(m_C.Y + ToPrtUnits(nValue) > BEdge, True, False)
    End Function

    ''' <summary>
    ''' Measures in caller units with a temporary size and family, then restores both. PrintFont's
    ''' attributes end as they started, but each change and restore forces a font rebuild. Height
    ''' covers every line of a multi-line string.
    ''' </summary>
    Public Function TextHeight(ByVal cText As String, _
            Optional ByVal NewFont As String = Nothing, _
            Optional ByVal lFontSize As Single = 0) As Single
        Dim cFont As FontFamily
        Dim fSize As Single
        Dim lSize As SizeF
        lSize = New SizeF

        If lFontSize > 0 Then
            fSize = PrintFont.Size
            PrintFont.Size = lFontSize
        End If

        If Not IsNothing(NewFont) Then
            cFont = PrintFont.Family
            PrintFont.Family = New FontFamily(NewFont)
        End If

        lSize = m_gdiPage.MeasureString(cText, PrintFont.Font)

        If Not IsNothing(NewFont) Then
            PrintFont.Family = cFont
        End If

        If lFontSize > 0 Then
            PrintFont.Size = fSize
        End If

        TextHeight = ToUnits(lSize.Height)

    End Function

    ''' <summary>
    ''' Fills the rectangle from (UX, UY) to (LX, LY) with LineColor and leaves the current point at
    ''' (LX, LY). Coordinates are in caller units relative to the margins. Because the arguments are
    ''' ByRef, the caller's variables come back with the margins added. A LineColor of 0 is black as
    ''' an OLE colour.
    ''' </summary>
    Public Sub SolidBox(Optional ByRef UY As Single = 0, _
                Optional ByRef UX As Single = 0, _
                Optional ByRef LY As Single = 0, _
                Optional ByRef LX As Single = 0, _
                Optional ByRef DrawWidth As Single = 0, _
                Optional ByRef LineColor As Int32 = 0, _
                Optional ByRef FillColor As Int32 = 0, _
                Optional ByRef FillStyle As Int32 = 0)

        Dim FillOn As Boolean = False
        Dim bg As Int32

        If m_Abort Then Exit Sub

        If IsNothing(UY) Then
            UY = ToUnits(m_C.Y)
        Else
            UY = UY + ToUnits(m_TMargin)
        End If

        If IsNothing(UX) Then
            UX = ToUnits(m_C.X)
        Else
            UX = UX + ToUnits(m_LMargin)
        End If

        If IsNothing(LY) Then
            LY = ToUnits(m_C.Y)
        Else
            LY = LY + ToUnits(m_TMargin)
        End If

        If IsNothing(LX) Then
            LX = ToUnits(m_C.X)
        Else
            LX = LX + ToUnits(m_LMargin)
        End If

        If IsNothing(LineColor) Then
            LineColor = ColorTranslator.ToOle(m_fgColor)
        End If

        Dim brush As Brush
        If Not IsNothing(FillColor) Then
            bg = ColorTranslator.ToOle(m_fillColor)
            m_fillColor = ColorTranslator.FromOle(FillColor)
            FillOn = True
        End If

        brush = New SolidBrush(ColorTranslator.FromOle(LineColor))

        If FillOn Then
            m_gdiPage.FillRectangle(brush, ToPrtUnits(UX), ToPrtUnits(UY), _
                ToPrtUnits(LX - UX), ToPrtUnits(LY - UY))
        Else
            m_gdiPage.FillRectangle(brush, ToPrtUnits(UX), ToPrtUnits(UY), _
                ToPrtUnits(LX - UX), ToPrtUnits(LY - UY))
        End If

        ' Converts the margin-adjusted corner back to hundredths, so the current point is absolute
        ' again.
        m_C.X = ToPrtUnits(LX)
        m_C.Y = ToPrtUnits(LY)

    End Sub

    ''' <summary>
    ''' Takes untyped values and forwards them as Single to the typed overload, using the foreground
    ''' colour for the border. The fill is yellow when Shade is set; otherwise it is Color.Empty,
    ''' which the typed overload treats as no fill.
    ''' </summary>
    Public Sub Box(ByRef High As Object, ByRef Wide As Object, _
                    Optional ByRef LineWidth As Object = Nothing, _
                    Optional ByRef Shade As Boolean = False)


        If m_Abort Then Exit Sub

        If IsNothing(LineWidth) Then
            LineWidth = 1
        End If

        If Shade = True Then
            Box(CType(High, Single), CType(Wide, Single), _
                CType(LineWidth, Single), fgColor, Color.Yellow)
        Else
            Box(CType(High, Single), CType(Wide, Single), _
                CType(LineWidth, Single), fgColor, Color.Empty)
        End If
        data_set = True
    End Sub

    ''' <summary>
    ''' Draws the border as four solid strips with LineDraw, then fills the inside. High, Wide and
    ''' LineWidth are all converted by ToPrtUnits, so they are in caller units. In INCHES at
    ''' (100,100), with High 1, Wide 2 and LineWidth 0.1: the top strip is 200x10, the right strip
    ''' starts at x 290, the bottom strip at y 190, and the fill is 180x80 at (110,110).
    ''' </summary>
    Public Sub Box(ByVal High As Single, ByVal Wide As Single, ByVal LineWidth As Single, ByVal fg_color As Color, ByVal bg_color As Color)

        ' Draw a rectangle.
        ' High : Y distance
        ' Wide : X distance
        ' LineWidth, Line width in 1/100 inch

        Dim sx As Single
        Dim sy As Single
        Dim sc As Color
        Dim bgBrush As Brush = New SolidBrush(bg_color)

        If m_Abort Then Exit Sub

        If IsNothing(LineWidth) Then
            LineWidth = 1
        End If

        ' LineDraw colours its strips with m_fgColor, so the border colour is swapped in here and
        ' restored at the end. LineDraw also moves the current point, which is why it is reset
        ' before each strip.
        sx = m_C.X : sy = m_C.Y : sc = fgColor
        fgColor = fg_color

        LineDraw(LineWidth, Wide)
        m_C.X = sx : m_C.Y = sy
        LineDraw(High, LineWidth)

        m_C.X = sx + ToPrtUnits(Wide - LineWidth) : m_C.Y = sy
        LineDraw(High, LineWidth)
        m_C.X = sx : m_C.Y = sy + ToPrtUnits(High - LineWidth)
        LineDraw(LineWidth, Wide)

        m_C.X = sx + ToPrtUnits(LineWidth) : m_C.Y = sy + ToPrtUnits(LineWidth)
        ' Color.Empty and any colour whose ARGB is 0 skip the fill; every other colour fills the
        ' interior.
        If bg_color.ToArgb <> 0 Then
            m_gdiPage.FillRectangle(bgBrush, m_C.X, m_C.Y, ToPrtUnits(Wide - (LineWidth * 2)), ToPrtUnits(High - LineWidth * 2))
        End If

        ' Unlike LineDraw, Box leaves the current point where it started.
        m_C.X = sx : m_C.Y = sy   'Restore position
        fgColor = sc
        data_set = True
    End Sub

    ''' <summary>
    ''' Clamps an absolute Y in hundredths to the range from the top margin to BEdge. For example,
    ''' with a top margin of 100 and BEdge of 1000, an input of 1200 returns 1000.
    ''' </summary>
    Private Function CheckYLimits(ByVal Y) As Single

        If Y < m_TMargin Then
            Return (m_TMargin)
        ElseIf Y > BEdge Then
            Return (BEdge)
        Else
            Return (CType(Y, Single))
        End If
    End Function

    ''' <summary>
    ''' The same clamp horizontally, from the left margin to REdge.
    ''' </summary>
    Private Function CheckXLimits(ByVal X) As Single

        If X < m_LMargin Then
            Return (m_LMargin)
        ElseIf X > REdge Then
            Return (REdge)
        Else
            Return (CType(X, Single))
        End If

    End Function

    ''' <summary>
    ''' Width is in caller units, because GetTextWid returns caller units. Carriage returns are
    ''' removed first, and only the text before the first line feed is fitted. If that text is
    ''' narrower than Width, all of it is returned. Otherwise tokens are added while the phrase
    ''' still fits. For example, if only "hello " fits, "hello world" returns "hello " and leaves
    ''' "world" in cString.
    ''' </summary>
    Public Function FitText(ByRef cString As String, ByVal Width As Single, _
                    Optional ByVal Mode As Object = Nothing) As String

        'Fit text(cString) within an area denoted by Width
        '  Return portion that fits & trim returned portion from cString
        Dim x As String, RetStr As String, [Char] As String
        Dim TempStr As String, TempWid As Single
        Dim NextStr As String
        Dim I As Short

        'Processing abort (on error)
        If m_Abort Then Return (cString)

        'Strip out carriage ret
        I = InStr(cString, vbCr)
        Do While I > 0
            cString = Left(cString, I - 1) & Mid(cString, I + 1)
            I = InStr(cString, vbCr)
        Loop

        RetStr = "" : x = ""

        ' Text after the first line feed is kept aside in RetStr and joined back onto the
        ' remainder at the end.
        I = InStr(cString, vbLf)            'Find line-feeds
        If I > 0 Then
            RetStr = Trim(Mid(cString, I + 1))  'Save remainder of string (after line-feed) for return
            cString = Left(cString, I - 1)      'Only work with the portion including/before line-feed
        End If

        ' The test is strictly less than, so a line exactly Width wide goes through token fitting.
        If GetTextWid(RTrim(cString)) < Width Then
            FitText = cString : cString = RetStr
            Exit Function
        End If

        [Char] = cString
        TempStr = "" : x = ""
        ' [Char] holds the text not yet tokenised. cString advances only when a token is accepted,
        ' so on exit it holds the text that was not placed. A break-character token ends the line
        ' early and is dropped.
        Do While Len(cString) > 0       ' First req. for picking off word(s) until end of stmt by breakchr
            x = GetToken([Char])          'get next token
            If x = m_BreakChr Then
                cString = [Char]          'End of sentance detected...
                Exit Do
            End If

            NextStr = TempStr & x                   'Phrase to date...
            TempWid = GetTextWid(NextStr)           '   get width of it
            If TempWid > Width Then Exit Do         '   if wider than allowed.. done here
            TempStr = NextStr
            cString = [Char]                          'Increment "line length"
        Loop

        ' Used when even the first token is too wide. It takes the longest run of whole characters
        ' that fits, and the remainder starts at the first character that did not fit.
        If Len(TempStr) = 0 Then            ' This is special case where first word is wider than entire line
            TempStr = ""
            For I = 1 To Len(cString)
                x = TempStr & Mid(cString, I, 1)        ' Get next char in sentance
                If GetTextWid(x) > Width Then
                    cString = Mid(cString, I)           ' Mark beginning of rest of sentance
                    Exit For
                Else
                    TempStr = x
                End If

            Next I
        End If

        FitText = TempStr                            ' All the text we can fit within the width
        ' The unfitted part and the text after the line feed are joined by the line feed and
        ' trimmed, so the text after it still starts a new line on a later call.
        cString = Trim(cString & IIf(Len(RetStr) > 0 And Len(Trim(cString)) > 0, vbLf, " ") & RetStr)      ' remainder of string

    End Function

    ''' <summary>
    ''' Removes the next token from cString and returns it. A token runs up to and includes the
    ''' first word-break character that follows a character. A break character ends a token and is
    ''' removed. For example, "ab;cd" returns "ab" and leaves "cd", while ";cd" returns ";" and
    ''' leaves "cd". Text with no breaks, including a single character, is returned whole and leaves
    ''' cString empty.
    ''' </summary>
    Public Function GetToken(ByRef cString As String) As String

        Dim c As Char
        Dim j As Short
        Dim [Char] As String

        [Char] = ""
        ' Stops one short of the end because each step also looks at the next character. The last
        ' character is seen only as a possible word break.
        For j = 0 To cString.Length - 2
            c = CType(cString.Substring(j, 1), Char)   ' look at this character
            If c = m_BreakChr Then             ' If breakmarker, return its postion
                If j = 0 Then
                    [Char] = CType(m_BreakChr, String)           ' This is a special case, end of previously used stmt
                    cString = cString.Substring(j + 1)
                Else
                    [Char] = cString.Substring(0, j)
                    cString = cString.Substring(j + 1)
                End If
                Exit For
            Else
                c = CType(cString.Substring(j + 1, 1), Char)   ' look at this character
                If m_WordBreaks.IndexOf(c) > -1 Then      'Does cString contain any breaking chars
                    [Char] = cString.Substring(0, j + 2)
                    cString = cString.Substring(j + 2)
                    Exit For
                End If
            End If
        Next
        If Len([Char]) = 0 Then
            [Char] = cString
            cString = ""
        End If
        GetToken = [Char]

    End Function


    ''' <summary>
    ''' Fills a High by Wide rectangle (caller units) at the current point without clamping. It then
    ''' moves the current point diagonally by both sizes, so a horizontal rule leaves the point at
    ''' its right end and lower by the rule's thickness. A LineColor of 0 selects the foreground
    ''' colour.
    ''' </summary>
    Public Sub LineDraw(ByRef High As Single, ByRef Wide As Single, _
                    Optional ByRef LineColor As Int32 = 0, _
                    Optional ByRef FillStyle As Int32 = 0)
        ' High : High of rectangle
        ' Wide : wide of rectangle

        If m_Abort Then Exit Sub

        Dim cc As Color
        If LineColor = 0 Then
            cc = m_fgColor
        Else
            cc = ColorTranslator.FromOle(LineColor)
        End If
        Dim brush As New SolidBrush(cc)

        m_gdiPage.FillRectangle(brush, m_C.X, m_C.Y, ToPrtUnits(Wide), ToPrtUnits(High))
        m_C.X = m_C.X + ToPrtUnits(Wide)
        m_C.Y = m_C.Y + ToPrtUnits(High)
        data_set = True

    End Sub
    ''' <summary>
    ''' Positions in caller units relative to the margins; an omitted argument leaves that axis
    ''' unchanged. In INCHES with a top margin of 100, Y = 1.5 gives 250, unless that is past BEdge.
    ''' </summary>
    Public Sub MoveA(Optional ByRef Y As Object = Nothing, _
                    Optional ByRef X As Object = Nothing)
        If m_Abort Then Exit Sub

        If Not IsNothing(Y) Then            'Vertical only
            m_C.Y = CheckYLimits(m_TMargin + ToPrtUnits(CType(Y, Single)))
        End If
        If Not IsNothing(X) Then            'Horizontal only
            m_C.X = CheckXLimits(m_LMargin + ToPrtUnits(CType(X, Single)))
        End If
    End Sub

    ''' <summary>
    ''' Moves by offsets in caller units and clamps the result to the margin area. SetText uses it
    ''' to step up one line height before drawing.
    ''' </summary>
    Public Sub MoveR(Optional ByRef Y As Object = Nothing, _
                      Optional ByRef X As Object = Nothing)
        If m_Abort Then Exit Sub

        If Not IsNothing(Y) Then
            m_C.Y = CheckYLimits(m_C.Y + ToPrtUnits(CType(Y, Single)))
        End If
        If Not IsNothing(X) Then
            m_C.X = CheckXLimits(m_C.X + ToPrtUnits(CType(X, Single)))
        End If
    End Sub

    ''' <summary>
    ''' Takes as much of cText as fits between LM and RM, draws it with the requested justification,
    ''' and removes it from the caller's string. It returns True while text remains, so callers can
    ''' loop line by line. The current Y marks the bottom of the line: text is drawn one line height
    ''' above it, and Y is restored afterwards.
    ''' </summary>
    Public Function SetText(ByRef cText As String, _
            Optional ByRef Mode As JUST_MODE = Nothing, _
            Optional ByVal LM As Single = -1, _
            Optional ByVal RM As Single = -1, _
            Optional ByVal cFont As String = Nothing, _
            Optional ByRef lFontSize As Single = -1, _
            Optional ByRef TrialMode As Boolean = False) As Boolean
        ' 4 Functions IN ONE (CentText, NCentText, LeftText, RightText) !!!!

        ' Mode : 'L':left justify, 'C':center, 'R':right justify, 'N': normal
        ' LM: Left margin(in 1/100 inch)
        ' RM: Right margin (in 1/100 inch)
        ' Newfont: "arial", "roman" ...
        ' Lfonsize: Font size (default = -1 : don't change the font size)
        ' Justify and output text
        ' Return : True : more characters, False: end of text

        Dim PreviousSize As Single
        Dim s As String
        'Dispose of this when done
        Dim brush As SolidBrush

        Dim SaveFont As String
        Dim SaveY As Single, SaveX As Single

        Dim Wid As Single
        Dim W As Single

        If m_Abort Then Return (False)
        If IsNothing(cText) Then Return (False)

        ' The font family and size are saved here because the requested font replaces them during
        ' measuring and drawing; both are restored before returning.
        PreviousSize = Me.FontSize

        SaveFont = Font()
        brush = New SolidBrush(Me.fgColor)
        PrintFont.Transparent = True

        ' An omitted Mode arrives as 0, which matches no JUST_MODE value, so it becomes LEFT.
        If Mode = Nothing Then Mode = JUST_MODE.LEFT
        If LM < 0 Then
            ' LEFT continues from the current X, which is how consecutive SetText calls build up a
            ' line. The other modes measure from the left margin.
            LM = IIf(Mode = JUST_MODE.LEFT, GetCurrentX, 0)
        End If

        If RM < 0 Then RM = PageRight

        If lFontSize < 0 Then lFontSize = Me.FontSize
        If IsNothing(cFont) Then cFont = Me.FontName

        If IsNothing(TrialMode) Then TrialMode = False

        ' Taking the absolute difference keeps the field width positive even when LM and RM are
        ' given in reverse order.
        If RM < LM Then
            Wid = LM - RM
        Else
            Wid = RM - LM
        End If

        Me.FontSize = lFontSize
        Me.Font(cFont)

        ' Save font name & size, font style (bold, italic, etc..)

        ' Clear temporary print work area
        ' Get as many words as fit in line (up to return char or end of buff)

        s = FitText(cText, Wid, Mode)   ' Get all characters in the field
        ' TrialMode skips the drawing and leaves the current point alone, but FitText has already
        ' removed the fitted text from cText.
        If Not TrialMode Then

            SaveY = m_C.Y                         ' save current printer cursor location
            ' MoveR clamps at the top margin, so a line less than one line height below the margin
            ' is drawn starting at the margin.
            MoveR(-TextHeight(s), 0)

            Select Case Mode

                Case JUST_MODE.LEFT
                    W = GetTextWid(LTrim(s))
                    MoveA(, LM)                     'Move to left margin
                    SaveX = m_C.X
                    m_gdiPage.DrawString(s.Trim, _
                        PrintFont.Font, brush, m_C.X, m_C.Y)

                Case JUST_MODE.CENTER
                    W = GetTextWid(RTrim(s))
                    ' With Wid 6.5 and W 2.3 in INCHES, the offset is 2.1.
                    MoveA(, LM + (Wid - W) / 2)   'Center line in field
                    SaveX = m_C.X
                    m_gdiPage.DrawString(RTrim(s), PrintFont.Font, brush, m_C.X, m_C.Y)

                ' The text ends at RM. With RM 6.5 and W 2.3 in INCHES, it starts at 4.2.
                Case JUST_MODE.RIGHT
                    W = GetTextWid(RTrim(s))
                    MoveA(, RM - W)                 'Move to right margin end of line
                    SaveX = m_C.X
                    m_gdiPage.DrawString(RTrim(s), PrintFont.Font, brush, m_C.X, m_C.Y)

                ' Also right-aligned, but it measures and draws s untrimmed, so trailing spaces
                ' shift the text left.
                Case JUST_MODE.NONE             ' Chars to end of this stmt
                    W = GetTextWid(s)
                    MoveA(, RM - W)                 'Move to right margin end of line
                    SaveX = m_C.X
                    m_gdiPage.DrawString(s, PrintFont.Font, brush, m_C.X, m_C.Y)

            End Select
            ' get the vertical/horizontal pos of last printed char
            m_C.Y = SaveY : m_C.X = SaveX
            ' Leaves the current point just after the drawn text on the original line, ready for a
            ' following LEFT call.
            m_C.X = SaveX + ToPrtUnits(W)
            data_set = True
        End If
        Font(SaveFont)                                  ' Reset font name & size
        PrintFont.Size = PreviousSize
        ' Tested after FitText has shortened cText, so True means lines remain.
        Return (IIf(Len(Trim(cText)) > 0, True, False))

    End Function

    ''' <summary>
    ''' The result is in caller units, via ToUnits. The large layout width passed to MeasureString
    ''' keeps ordinary lines from wrapping during measurement.
    ''' </summary>
    Public Function GetTextWid(ByRef cText As String) As Single

        ' Return width of text in 1/100 inch

        Dim lSize As New SizeF

        lSize = m_gdiPage.MeasureString(cText, PrintFont.Font, 32767)

        GetTextWid = ToUnits(lSize.Width)
    End Function

    ''' <summary>
    ''' Sets HasMorePages to False on the current page's arguments, so printing stops after this
    ''' page. It must be called while a page is being printed.
    ''' </summary>
    Public Function EndDoc()
        'No action required here...GDI(+)...

        data_set = False
        m_PrintPageEventArgs.HasMorePages = False
    End Function

    ''' <summary>
    ''' Sets the family when a name is given and returns the current family name; SetText uses it to
    ''' save and restore the font. Unlike the FontName setter, an unknown name here throws to the
    ''' caller. When aborting, it returns Nothing.
    ''' </summary>
    Public Function Font(Optional ByRef NewFont As String = Nothing) As String

        If m_Abort Then Exit Function

        ' Execute the following code only if NewFont is not empty
        If Not IsNothing(NewFont) Then
            PrintFont.Family = New FontFamily(NewFont)
        End If
        ' Return current font name
        Return (PrintFont.Family.Name)
    End Function

    ''' <summary>
    ''' True once anything has been drawn on the current page. OnPrintPage and EndDoc clear it.
    ''' </summary>
    Public Function WasDataSet() As Boolean
        Return (data_set)
    End Function

    ''' <summary>
    ''' Prepares state before the base call raises PrintPage, so the user's handler finds the
    ''' Graphics, margins and edges ready. The margins come from the margin bounds in hundredths;
    ''' for 850x1100 bounds with 100 margins, REdge is 750 and BEdge is 1000. When aborting, the
    ''' base call is skipped, so the handler does not run.
    ''' </summary>
    Protected Overrides Sub OnPrintPage(ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        'Do some init bevore printing
        m_PrintPageEventArgs = e

        data_set = False

        m_gdiPage = e.Graphics

        m_LMargin = e.MarginBounds.Left
        m_TMargin = e.MarginBounds.Top
        m_RMargin = e.PageBounds.Width - e.MarginBounds.Right
        m_BMargin = e.PageBounds.Height - e.MarginBounds.Bottom
        m_PageBounds = e.PageBounds

        m_PageSettngs = e.PageSettings

        Dim myPageSettings As New PageSettings
        myPageSettings.Landscape = m_Landscape
        myPageSettings.PaperSize = New PaperSize(0, m_PageWidth, m_PageHeight)
        m_PageSettngs = myPageSettings

        If m_Abort Then Exit Sub
        Page = Page + 1    'Increment page count
        ' Counting starts from the second page. With SpoolCnt 2, pages 2 and 3 give 1 and 2, and
        ' page 4 goes to 3, which exceeds 2 and wraps to 0.
        If PagesSet > 0 Then 'If any pages sent, update spool
            m_PagesSpooled = m_PagesSpooled + 1
            If m_PagesSpooled > m_SpoolCnt Then
                m_PagesSpooled = 0
            End If
        End If

        REdge = e.PageBounds.Width - m_RMargin
        BEdge = e.PageBounds.Height - m_BMargin
        PagesSet = PagesSet + 1
        MyBase.OnPrintPage(e)

    End Sub

    Public Function CenterPage(ByVal Width As Double, ByVal Height As Double)
    End Function

    ''' <summary>
    ''' Explicit x and y are in caller units from the page corner, not from the margins. A missing
    ''' size uses the image's pixel count as caller units, so in CENTIINCHS a 200-pixel-wide image
    ''' spans 2 inches. On success the current point moves diagonally by the size from where it was,
    ''' even when x and y were given.
    ''' </summary>
    Public Function DrawImage(ByVal img As System.Drawing.Image, _
                             Optional ByVal x As Single = -1, Optional ByVal y As Single = -1, _
                             Optional ByVal x_size As Single = -1, _
                             Optional ByVal y_size As Single = -1)
        Try
            'Use default settings if param not specified
            If x < 0 Then x = ToUnits(m_C.X)
            If y < 0 Then y = ToUnits(m_C.Y)
            If x_size < 0 Then x_size = img.Width
            If y_size < 0 Then y_size = img.Height
            m_gdiPage.DrawImage(img, ToPrtUnits(x), ToPrtUnits(y), ToPrtUnits(x_size), ToPrtUnits(y_size))
        Catch ex As Exception
            Return (False)
        End Try
        m_C.X = m_C.X + ToPrtUnits(x_size)
        m_C.Y = m_C.Y + ToPrtUnits(y_size)
        Return (True)
    End Function

    ''' <summary>
    ''' Loads the file, draws it with the same defaults, and disposes it to release the file. An
    ''' exception while loading returns False.
    ''' </summary>
    Public Function DrawImage(ByVal filename As String, _
                              Optional ByVal x As Single = -1, Optional ByVal y As Single = -1, _
                              Optional ByVal x_size As Single = -1, _
                              Optional ByVal y_size As Single = -1)
        Dim img As Image
        Try
            img = Drawing.Image.FromFile(filename)
            DrawImage(img, x, y, x_size, y_size)
            img.Dispose()
        Catch ex As Exception
            Return (False)
        End Try
        Return (True)
    End Function

    ''' <summary>
    ''' Stores font attributes and builds a GDI+ Font lazily. Every setter raises m_NeedNewFont, and
    ''' the Font getter rebuilds only when that flag is set. If construction throws, for example on
    ''' a size of zero or a style the family lacks, it falls back to a copy of Arial 10. Transparent
    ''' is stored but does not enter the style.
    ''' </summary>
    Private Class MyFont

        'Base Properties
        Private m_Family As FontFamily
        Private m_Size As Single

        Private m_Bold As Boolean
        Private m_Transparent As Boolean
        Private m_Italic As Boolean
        Private m_Underline As Boolean
        Private m_Strikeout As Boolean

        Private m_Style As FontStyle = 0

        'Default Font, in case of error creating "real" font
        Private m_DfltFont As Font = New Font("Arial", 10, FontStyle.Regular)

        'Base Font variable
        Private m_Font As Font
        Private m_NeedNewFont As Boolean = False


        Friend Property Family() As FontFamily
            Get
                Family = m_Family
            End Get
            Set(ByVal Value As FontFamily)
                m_Family = Value
                m_NeedNewFont = True
            End Set
        End Property

        Friend Property Size() As Single
            Get
                Size = m_Size
            End Get
            Set(ByVal Value As Single)
                m_Size = Value
                m_NeedNewFont = True
            End Set
        End Property

        Friend Property Bold() As Boolean
            Get
                Bold = m_Bold
            End Get
            Set(ByVal Value As Boolean)
                m_Bold = Value
                m_NeedNewFont = True
            End Set
        End Property

        Friend Property Transparent() As Boolean
            Get
                Transparent = m_Transparent
            End Get
            Set(ByVal Value As Boolean)
                m_Transparent = Value
                m_NeedNewFont = True
            End Set
        End Property

        Friend Property Italic() As Boolean
            Get
                Italic = m_Italic
            End Get
            Set(ByVal Value As Boolean)
                m_Italic = Value
                m_NeedNewFont = True
            End Set
        End Property

        Friend Property Underline() As Boolean
            Get
                Underline = m_Underline
            End Get
            Set(ByVal Value As Boolean)
                m_Underline = Value
                m_NeedNewFont = True
            End Set
        End Property

        Friend Property Strikeout() As Boolean
            Get
                Strikeout = m_Strikeout
            End Get
            Set(ByVal Value As Boolean)
                m_Strikeout = Value
                m_NeedNewFont = True
            End Set
        End Property

        Friend Property Style() As FontStyle
            Get
                Style = m_Style
            End Get
            Set(ByVal Value As FontStyle)
                m_Style = Value
                m_NeedNewFont = True
            End Set
        End Property

        Friend Property Font() As Font
            Get
                Try
                    If m_NeedNewFont Then
                        ' Setting Style here also raises the flag, which is cleared only after the
                        ' font is built. The FontStyle flags are distinct bits, so adding them
                        ' equals combining them: Bold, Italic and Underline give 1+2+4 = 7.
                        Style = FontStyle.Regular
                        If Bold Then
                            Style = FontStyle.Bold
                        End If
                        If Italic Then
                            Style = Style + FontStyle.Italic
                        End If
                        If Underline Then
                            Style = Style + FontStyle.Underline
                        End If
                        If Strikeout Then
                            Style = Style + FontStyle.Strikeout
                        End If
                        m_Font = New Font(m_Family, m_Size, m_Style)
                        m_NeedNewFont = False
                    End If
                    Font = m_Font
                Catch ex As Exception
                    ' A copy is made so that disposing the current font, as OnEndPrint does,
                    ' leaves m_DfltFont usable.
                    m_Font = New Font(m_DfltFont, m_DfltFont.Style)
                    m_NeedNewFont = False
                    Font = m_Font
                End Try
            End Get
            Set(ByVal Value As Font)
                ' Stores the given font without clearing the flag or changing the attributes, so a
                ' pending rebuild replaces it on the next read. This is what happens to the font
                ' OnBeginPrint assigns before it sets the family and size.
                m_Font = Value
            End Set
        End Property


    End Class

End Class
