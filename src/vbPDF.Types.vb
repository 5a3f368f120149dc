Partial Friend Class vbPDF

#Region "Enums"
  Public Enum pdfPaperSize
    pdfLetter
    pdfLetterR
    pdfTabloid
    pdfTabloidR
    pdfLegal
    pdfLegalR
    pdfStatement
    pdfStatementR
    pdfExecutive
    pdfExecutiveR
    pdfA0
    pdfA1
    pdfA1R
    pdfA2
    pdfA2R
    pdfA3
    pdfA3R
    pdfA4
    pdfA4R
    pdfA5
    pdfA5R
    pdfA6
    pdfA6R
    pdfA7
    pdfA7R
    pdfUserSize
  End Enum
  Public Enum pdfScaleMode
    pdf72PxInch
    pdfInch
    pdfCentimeter
    pdfMillimeter
    pdfUserScale
  End Enum
  'Page mode of the catalog
  Public Enum pdfPageView
    pdfNormalView
  End Enum
  'Viewer preferences, flags that can be added
  Public Enum pdfViewerPreference
    ''' <summary>
    ''' EndDoc writes each set flag as its name without the first three letters, so renaming a
    ''' member changes the key written to the file.
    ''' </summary>
    pdfHideToolbar = 1
    pdfHideMenubar = 2
    pdfHideWindowUI = 4
    pdfFitWindow = 8
    pdfCenterWindow = 16
  End Enum
  'Any value without pdfRC4_128bit protects at 40 bit; the low bits are the permissions granted
  Public Enum pdfProtectionMode
    pdfRC4_128bit = 4096
  End Enum
  'Reader version the file is written for: 1.x
  Public Enum pdfSpecOptions
    ''' <summary>
    ''' zzSetReaderSpec writes the value after "1.", so 4 gives version 1.4.
    ''' </summary>
    pdfAcrobat50 = 4
  End Enum
  'Text rendering mode (Tr)
  Public Enum pdfTextMode
    pdfTextFill
    pdfTextStroke
    pdfTextFillStroke
    pdfTextInvisible
  End Enum
  Public Enum pdfTextStyle
    pdfCapital = 1
    pdfSubScript = 2
    pdfSuperScript = 3
  End Enum
  ''' <summary>
  ''' zzDrawText shifts the text by the free width: all of it for right, half for center and none
  ''' for left.
  ''' </summary>
  Public Enum pdfTextAlignment
    pdfAlignLeft
    pdfAlignRight
    pdfAlignCenter
  End Enum
  ''' <summary>
  ''' These are flags: 3 both fills and strokes, and DrawRect returns at once on 0.
  ''' </summary>
  Public Enum pdfDrawOptions
    pdfInvisible = 0
    pdfStroke = 1
    pdfFill = 2
  End Enum
  ''' <summary>
  ''' Any value other than 15 strokes only the chosen sides, as separate straight lines.
  ''' </summary>
  Public Enum pdfBorder
    pdfBorderLeft = 1
    pdfBorderTop = 2
    pdfBorderRight = 4
    pdfBorderBottom = 8
    pdfBorderAll = 15
  End Enum
  ''' <summary>
  ''' The order indexes the code page table in zzCodePage, so a new value needs an entry in the same
  ''' place there.
  ''' </summary>
  Public Enum pdfEncoding
    pdfWinAnsiEncoding
    pdfEncGreek
    pdfEncTurkish
    pdfEncBaltic
    pdfEncCyrillic
    pdfEncEastEurope
  End Enum
  ''' <summary>
  ''' SetFont keeps the two low bits, so 3 is bold italic and gets a slot of its own, apart from
  ''' either style alone.
  ''' </summary>
  Public Enum pdfFontStyle
    pdfFontNormal = 0
    pdfFontBold = 1
    pdfFontItalic = 2
  End Enum
#End Region

#Region "Structures"
  Private Structure StyleTag
    Dim TagName As String
    Dim FontFamily As String
    Dim FontStyle As pdfFontStyle
    Dim FontEncoding As pdfEncoding
    Dim FontSize As Single
    Dim FontColor As String
    Dim BackColor As String
  End Structure

  Private Structure TableDescriptor
    Dim Rows As Integer
    Dim Cols As Integer
    Dim RowHeight As Single
    Dim RowsTop() As Single
    Dim ColsLeft() As Single
    Dim CurCellRow As Integer
    Dim CurCellRowSpan As Integer
    Dim CurCellCol As Integer
    Dim CurCellColSpan As Integer
  End Structure

  ''' <summary>
  ''' Height, BaseLine and Widths are in thousandths of the font size; zzDrawText and zzTextLength
  ''' scale them by the size in points.
  ''' </summary>
  Private Structure FontDescriptor
    Dim BaseFont As String
    Dim FontAlias As String
    Dim TrueTypeFont As Boolean
    Dim Height As Integer
    Dim BaseLine As Integer
    Dim Encoding As pdfEncoding
    ''' <summary>
    ''' Written as the Differences of the font's encoding; when empty, plain WinAnsi is used.
    ''' </summary>
    Dim MapTable As String
    ''' <summary>
    ''' Indexed by the byte each character takes in the font's code page.
    ''' </summary>
    Dim Widths() As Short
    'Widths for codes 0 to 255; Encoding stays as the caller set it
    Public Sub Initialize()
      ReDim Widths(255)
    End Sub
  End Structure

  Private Structure BookmarkDescriptor
    Dim Page As Integer
  End Structure

  Private Structure LinkDescriptor
    Dim Page As Integer
  End Structure

  Private Structure GraphicState
    Dim PosX As Single
    Dim PosY As Single
    Dim ScaleUnit As Single
    Dim ColorLine As String
    Dim ColorLineStencil As String
    Dim ColorLineEmpty As Boolean
    Dim ColorFill As String
    Dim ColorFillStencil As String
    Dim ColorFillEmpty As Boolean
    Dim ColorText As String
    Dim ColorTextStencil As String
    Dim ColorTextEmpty As Boolean
    Dim LineWidth As Single
    Dim FontFamily As String
    Dim FontSize As Single
    Dim FontStyle As pdfFontStyle
    Dim FontEncoding As pdfEncoding
  End Structure
#End Region

End Class
