Imports System.IO
Imports System.Text

Partial Friend Class vbPDF

#Region "Document"
  ''' <summary>
  ''' Set by BeginDoc; EndDoc writes the file under this name, and OpenDoc hands it to the desktop.
  ''' </summary>
  Private mvarFileName As String 'File to write
  ''' <summary>
  ''' Written after %PDF- on the header line; zzSetReaderSpec replaces it with "1." followed by its
  ''' enum value.
  ''' </summary>
  Private mvarReaderSpec As String 'PDF version declared
  Private mvarPageMode As String 'Catalog page mode
  Private mvarMarginLeft, mvarMarginTop, mvarMarginRight, mvarMarginBottom As Single 'Margins in points
  Private mvarLineWidth As Single 'Line width in points
  ''' <summary>
  ''' EndDoc numbers page objects by their position in this list; aPAGEINDEX only decides their
  ''' order in the page tree.
  ''' </summary>
  Private aPAGE As New List(Of PageData) 'Pages in the order they were made
  Private aIMAGE As New List(Of ImageData) 'Image XObjects
  ''' <summary>
  ''' Index 0 holds an empty key so that positions line up with the 1-based aFONT slots; real keys
  ''' always contain a slash, so they never match it.
  ''' </summary>
  Private aFONTKEY As New List(Of String) From {""} 'Family/style/encoding of each font slot
  Private Shared ReadOnly Latin1 As Encoding = Encoding.GetEncoding(28591) 'Chars 0-255 as bytes

  ''' <summary>
  ''' Content holds the operators of one page, one per line, until EndDoc turns them into that
  ''' page's content stream.
  ''' </summary>
  Private Class PageData
    Public Content As New StringBuilder
    Public Width, Height As Single
    Public Rotation As Integer
  End Class

  ''' <summary>
  ''' Data is the JPEG file itself, embedded unchanged; Width, Height and Components are read from
  ''' its frame header in DrawImage.
  ''' </summary>
  Private Class ImageData
    Public Name As String
    Public Data() As Byte
    Public Width, Height, Components As Integer
    Public Opacity As Single
  End Class

  ''' <summary>
  ''' Defaults until a setter changes them: a scale factor of 1, a 595 by 842 page, text scaling of
  ''' 100 percent and no special page mode.
  ''' </summary>
  Public Sub New()
    mvarKUnit = 1
    mvarPageWidth = 595
    mvarPageHeight = 842
    mvarTextScaling = 100
    mvarDocProducer = "vbPDF"
    mvarFileID = mvarDocProducer & LIBVERSION
    mvarReaderSpec = "1.3"
    mvarPageMode = "UseNone"
  End Sub

  Public Sub SetMargins(ByVal Left As Single, ByVal Top As Single, ByVal Right As Single, ByVal Bottom As Single, Optional ByVal InScaleUnits As Boolean = True)
    'Margins in the scale of SetScale, or in points; page content is clipped to them
    Dim k As Single = If(InScaleUnits, mvarKUnit, 1)
    ' Example: Left 10 with a scale factor of 2 and InScaleUnits True stores 20 points; BeginPage
    ' reads these values when it writes each page's clip.
    mvarMarginLeft = Left * k
    mvarMarginTop = Top * k
    mvarMarginRight = Right * k
    mvarMarginBottom = Bottom * k
  End Sub

  ''' <summary>
  ''' Only pdfNormalView changes the mode; EndDoc still writes FullScreen in its place when asked
  ''' to.
  ''' </summary>
  Public Sub SetPageView(ByVal View As pdfPageView)
    Select Case View
      Case pdfPageView.pdfNormalView
        mvarPageMode = "UseNone"
    End Select
  End Sub

  ''' <summary>
  ''' Starts over: pages, images and fonts from an earlier document are dropped, and the empty key
  ''' goes back at index 0 of aFONTKEY, so font slots start at 1 again.
  ''' </summary>
  Public Sub BeginDoc(ByVal FileName As String)
    mvarFileName = FileName
    aPAGE.Clear()
    aIMAGE.Clear()
    mvarPAGECount = 0
    mvarFONTCount = 0
    ReDim aFONT(0)
    aFONTKEY.Clear()
    aFONTKEY.Add("")
  End Sub

  Public Sub BeginPage(ByVal Rotation As Integer)
    'New page of the current paper size, turned by Rotation degrees (a multiple of 90)
    Dim pg As New PageData
    pg.Width = mvarPageWidth
    pg.Height = mvarPageHeight
    pg.Rotation = Rotation
    aPAGE.Add(pg)
    ' Page numbers are 1-based: after the first BeginPage the count is 1 and aPAGEINDEX(1) = 1,
    ' which EndDoc reads when it builds the page tree.
    mvarPAGECount = aPAGE.Count
    ReDim Preserve aPAGEINDEX(mvarPAGECount)
    aPAGEINDEX(mvarPAGECount) = mvarPAGECount
    mvarCurrX = 0
    mvarCurrY = 0
    ' Each page starts by clipping to the margin box, with its corner at the left and bottom
    ' margins, so anything drawn outside the margins is cut.
    zzAddData(zzFSng(mvarMarginLeft) & " " & zzFSng(mvarMarginBottom) & " " & zzFSng(mvarPageWidth - mvarMarginLeft - mvarMarginRight) & " " & zzFSng(mvarPageHeight - mvarMarginTop - mvarMarginBottom) & " re W n")
    ' A content stream does not inherit the font of the page before it, so the current font is
    ' selected again on the new page.
    If mvarFontIndex > 0 Then zzAddData("/F" & mvarFontIndex & " " & zzFSng(mvarFontSize) & " Tf")
  End Sub

  ''' <summary>
  ''' Only resets the position; later drawing still goes to this last page until the next BeginPage,
  ''' because zzAddData always writes to the last page made.
  ''' </summary>
  Public Sub EndPage()
    mvarCurrX = 0
    mvarCurrY = 0
  End Sub

  Public Sub DrawImage(ByVal FileName As String, ByVal X As Single, ByVal Y As Single, ByVal Width As Single, ByVal Height As Single, Optional ByVal Opacity As Single = 1, Optional ByVal ImageName As String = "")
    'The picture goes in as JPEG; a Height or Width of 0 keeps its proportions
    Dim img As New ImageData
    ' Any picture GDI+ can open is re-encoded as JPEG, which is why every image is embedded with
    ' DCTDecode.
    Using bmp As New Bitmap(FileName), ms As New MemoryStream
      bmp.Save(ms, Imaging.ImageFormat.Jpeg)
      img.Data = ms.ToArray()
    End Using
    ' Walks the JPEG segments after the two start bytes: the marker is at i+1 and the big-endian
    ' segment length at i+2 and i+3, and i jumps over that length plus two. The first of markers
    ' C0 to C2 gives the height, width and component count.
    Dim i As Integer = 2
    Do While i + 9 < img.Data.Length
      Dim m As Byte = img.Data(i + 1)
      If m >= &HC0 And m <= &HC2 Then
        img.Height = img.Data(i + 5) * 256 + img.Data(i + 6)
        img.Width = img.Data(i + 7) * 256 + img.Data(i + 8)
        img.Components = img.Data(i + 9)
        Exit Do
      End If
      i += 2 + img.Data(i + 2) * 256 + img.Data(i + 3)
    Loop
    ' Default names Im1, Im2 and so on follow the list position; a given name must be unique,
    ' since EndDoc lists every name in the shared resources.
    img.Name = If(ImageName = "", "Im" & (aIMAGE.Count + 1), ImageName)
    img.Opacity = Opacity
    aIMAGE.Add(img)
    ' Example: a 400 by 300 picture with Width 100 and Height 0 gets Height 100*300/400 = 75. With
    ' both 0, the width is its pixel count divided by the scale factor.
    If Width = 0 And Height = 0 Then Width = img.Width / mvarKUnit
    If Height = 0 Then Height = Width * img.Height / img.Width
    If Width = 0 Then Width = Height * img.Width / img.Height
    Dim w As Single = Width * mvarKUnit, h As Single = Height * mvarKUnit
    ' q and Q bracket the matrix and the opacity state, so neither carries over to whatever is
    ' drawn next.
    zzAddData("q")
    ' The state is named after the list position, which is the same GS number EndDoc gives to
    ' image i+1.
    If Opacity < 1 Then zzAddData("/GS" & aIMAGE.Count & " gs")
    ' cm maps the unit square of the image to w by h, with the lower left corner found by turning
    ' the top-down Y into PDF's bottom-up coordinates.
    zzAddData(zzFSng(w) & " 0 0 " & zzFSng(h) & " " & zzFSng(mvarMarginLeft + X * mvarKUnit) & " " & zzFSng(mvarPageHeight - mvarMarginTop - Y * mvarKUnit - h) & " cm")
    zzAddData("/" & img.Name & " Do")
    zzAddData("Q")
  End Sub

  Public Sub EndDoc(ByVal Compress As Boolean, ByVal FullScreen As Boolean, ByVal Overwrite As Boolean, ByVal OpenPage As Integer, ByVal OpenZoom As Integer)
    'Writes the file: Compress deflates the page contents, FullScreen opens the viewer full screen,
    'OpenPage and OpenZoom (percent) give the first view, 0 for the viewer's own
    If Not Overwrite And File.Exists(mvarFileName) Then Throw New IOException(mvarFileName & " exists")
    ' The whole file is built in memory and written in one call at the end, so nothing reaches
    ' disk before every object has been made.
    Dim body As New MemoryStream
    Dim offsets As New List(Of Long)
    ' Object numbers follow a fixed layout: 1 is the catalog, 2 the page tree, 3 the resources and
    ' 4 the info, then come fonts, images and two objects per page. Example: 2 fonts, 1 image and
    ' 3 pages give fonts 5-6, image 7, pages 8, 10 and 12 with contents 9, 11 and 13, and
    ' encryption 14. The write order below must match, since zzObject numbers objects by position.
    Dim nFont As Integer = 5, nImage As Integer = nFont + mvarFONTCount, nPage As Integer = nImage + aIMAGE.Count
    Dim nEncrypt As Integer = nPage + 2 * aPAGE.Count
    ' One resource dictionary, object 3, serves every page: all fonts, images and opacity states
    ' are listed in it.
    Dim res As New StringBuilder("<< /ProcSet [/PDF /Text /ImageB /ImageC] /Font <<")
    Dim i As Integer
    For i = 1 To mvarFONTCount
      res.Append(" /F" & i & " " & (nFont + i - 1) & " 0 R")
    Next
    res.Append(" >> /XObject <<")
    For i = 0 To aIMAGE.Count - 1
      res.Append(" /" & aIMAGE(i).Name & " " & (nImage + i) & " 0 R")
    Next
    res.Append(" >> /ExtGState <<")
    For i = 0 To aIMAGE.Count - 1
      If aIMAGE(i).Opacity < 1 Then res.Append(" /GS" & (i + 1) & " << /ca " & zzFSng(aIMAGE(i).Opacity) & " /CA " & zzFSng(aIMAGE(i).Opacity) & " >>")
    Next
    res.Append(" >> >>")
    ' The header line, then a comment line of four high bytes, both written as Latin-1.
    zzWrite(body, "%PDF-" & mvarReaderSpec & vbLf & "%" & Chr(226) & Chr(227) & Chr(207) & Chr(211) & vbLf)
    'Catalog
    Dim cat As String = "<< /Type /Catalog /Pages 2 0 R /PageMode /" & If(FullScreen, "FullScreen", mvarPageMode)
    ' Each flag set in mvarViewerPreference is written as its enum name without the pdf prefix: a
    ' value of 9 gives /HideToolbar true /FitWindow true.
    If mvarViewerPreference <> 0 Then
      cat &= " /ViewerPreferences <<"
      For Each pref As pdfViewerPreference In [Enum].GetValues(GetType(pdfViewerPreference))
        If (mvarViewerPreference And pref) <> 0 Then cat &= " /" & pref.ToString.Substring(3) & " true"
      Next
      cat &= " >>"
    End If
    ' OpenPage is clamped to the range 1 to the page count and turned into that page's object
    ' number. A zoom of 150 is written as 1.5, and null keeps the viewer's own value.
    If OpenPage > 0 Or OpenZoom > 0 Then
      cat &= " /OpenAction [" & (nPage + 2 * (Math.Min(Math.Max(OpenPage, 1), aPAGE.Count) - 1)) & " 0 R /XYZ null null " & If(OpenZoom > 0, zzFSng(OpenZoom / 100), "null") & "]"
    End If
    zzObject(body, offsets, cat & " >>")
    'Page tree in the order of aPAGEINDEX
    Dim kids As New StringBuilder
    ' aPAGEINDEX(i) is the page number placed at position i of the tree; that page's object is
    ' nPage + 2*(number-1).
    For i = 1 To aPAGE.Count
      kids.Append((nPage + 2 * (aPAGEINDEX(i) - 1)) & " 0 R ")
    Next
    zzObject(body, offsets, "<< /Type /Pages /Kids [" & kids.ToString.Trim & "] /Count " & aPAGE.Count & " >>")
    zzObject(body, offsets, res.ToString)
    ' Info strings go through zzString with id 4, the info object's own number, so they are
    ' encrypted with that object's key when protection is on.
    zzObject(body, offsets, "<< /Producer " & zzString(mvarDocProducer & " " & LIBVERSION, 4) & " /CreationDate " & zzString("D:" & Now.ToString("yyyyMMddHHmmss"), 4) & " >>")
    'Fonts
    For i = 1 To mvarFONTCount
      ' Spaces are removed from the base font name, and only the SYMBOL alias is written as Type1.
      Dim f As String = "<< /Type /Font /Subtype /" & If(aFONT(i).FontAlias = "SYMBOL", "Type1", "TrueType") & " /BaseFont /" & aFONT(i).BaseFont.Replace(" ", "")
      ' 224 widths are written, one for each code from 32 to 255, taken from the font slot.
      f &= " /FirstChar 32 /LastChar 255 /Widths ["
      For j As Integer = 32 To 255
        f &= aFONT(i).Widths(j) & If(j < 255, " ", "]")
      Next
      If aFONT(i).FontAlias <> "SYMBOL" Then
        ' A MapTable, when present and the encoding is not WinAnsi, is written as a Differences
        ' array over WinAnsi; symbol fonts get no encoding entry at all.
        If aFONT(i).Encoding = pdfEncoding.pdfWinAnsiEncoding Or aFONT(i).MapTable = "" Then
          f &= " /Encoding /WinAnsiEncoding"
        Else
          f &= " /Encoding << /Type /Encoding /BaseEncoding /WinAnsiEncoding /Differences " & aFONT(i).MapTable & " >>"
        End If
      End If
      zzObject(body, offsets, f & " >>")
    Next
    'Images
    For i = 0 To aIMAGE.Count - 1
      With aIMAGE(i)
        ' One component means gray, four means CMYK and any other count RGB; the JPEG bytes become
        ' the stream as they are.
        zzObject(body, offsets, "<< /Type /XObject /Subtype /Image /Width " & .Width & " /Height " & .Height & " /ColorSpace /" & If(.Components = 1, "DeviceGray", If(.Components = 4, "DeviceCMYK", "DeviceRGB")) & " /BitsPerComponent 8 /Filter /DCTDecode", .Data)
      End With
    Next
    'Pages and their contents
    For i = 0 To aPAGE.Count - 1
      Dim id As Integer = nPage + 2 * i
      ' MediaBox and Rotate come from the size and rotation fixed at BeginPage; the content object
      ' always takes the next number.
      zzObject(body, offsets, "<< /Type /Page /Parent 2 0 R /MediaBox [0 0 " & zzFSng(aPAGE(i).Width) & " " & zzFSng(aPAGE(i).Height) & "] /Rotate " & aPAGE(i).Rotation & " /Resources 3 0 R /Contents " & (id + 1) & " 0 R >>")
      ' Latin-1 turns each character from 0 to 255 into one byte, so hex strings and operators
      ' pass through unchanged.
      Dim data() As Byte = Latin1.GetBytes(aPAGE(i).Content.ToString)
      If Compress Then
        zzObject(body, offsets, "<< /Filter /FlateDecode", zzDeflate(data))
      Else
        zzObject(body, offsets, "<<", data)
      End If
    Next
    ' /Size counts entry 0 plus every object, and one more for the encryption dictionary that is
    ' added below.
    Dim trailer As String = "<< /Size " & (offsets.Count + If(mvarEncryption, 2, 1)) & " /Root 1 0 R /Info 4 0 R"
    If mvarEncryption Then
      ' A 16 byte key means revision 3 at 128 bits, written as /V 2; any other length means
      ' revision 2, /V 1, at 40 bits.
      Dim rev As Integer = If(mvarRC4KeyLength = 16, 3, 2)
      ' Written directly rather than through zzObject, so its O and U strings are not themselves
      ' encrypted.
      offsets.Add(body.Length)
      zzWrite(body, nEncrypt & " 0 obj" & vbLf & "<< /Filter /Standard /V " & (rev - 1) & " /R " & rev & " /Length " & (If(rev = 3, 128, 40)) & " /O <" & zzHex(mvarOValue) & "> /U <" & zzHex(mvarUValue) & "> /P " & zzPValue() & " >>" & vbLf & "endobj" & vbLf)
      trailer &= " /Encrypt " & nEncrypt & " 0 R"
    End If
    trailer &= " /ID [<" & zzHex(mvarFileID) & "> <" & zzHex(mvarFileID) & ">] >>"
    Dim xref As Long = body.Length
    ' Entry 0 is the head of the free list, with generation 65535. Every other line is a ten-digit
    ' offset, and with its space and line feed each line is 20 bytes long.
    Dim sb As New StringBuilder("xref" & vbLf & "0 " & (offsets.Count + 1) & vbLf & "0000000000 65535 f " & vbLf)
    For Each o As Long In offsets
      sb.Append(o.ToString("0000000000") & " 00000 n " & vbLf)
    Next
    ' startxref points at the xref keyword, whose offset was taken before the table was written.
    zzWrite(body, sb.ToString & "trailer" & vbLf & trailer & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF" & vbLf)
    File.WriteAllBytes(mvarFileName, body.ToArray)
  End Sub

  ''' <summary>
  ''' Backslashes in the name become the platform's separator before the name reaches the opener.
  ''' </summary>
  Public Sub OpenDoc()
    'Opens the written file in the desktop's viewer
    ApriConIlDesktop(mvarFileName.Replace("\"c, Path.DirectorySeparatorChar))
  End Sub
#End Region

#Region "Text, fonts and drawing"
  Public Sub SetFont(ByVal FontFamily As String, ByVal FontSize As Single, Optional ByVal FontStyle As pdfFontStyle = pdfFontStyle.pdfFontNormal, Optional ByVal Encoding As pdfEncoding = pdfEncoding.pdfWinAnsiEncoding)
    'Font size in points; the font takes a slot the first time it is asked for
    Dim family As String = UCase$(FontFamily)
    ' The key of a slot is the upper-case family, the bold and italic bits and the encoding. So
    ' "arial" bold and "Arial" bold both give "ARIAL/1/0" and share one slot.
    Dim key As String = family & "/" & (FontStyle And 3) & "/" & Encoding
    mvarFontIndex = aFONTKEY.IndexOf(key)
    ' IndexOf gives -1 for a key not seen yet; 0 then means a new slot must be made.
    If mvarFontIndex < 0 Then mvarFontIndex = 0
    If mvarFontIndex = 0 Then
      mvarFONTCount += 1
      ReDim Preserve aFONT(mvarFONTCount)
      aFONT(mvarFONTCount).Encoding = Encoding
      ' Only SYMBOL and families starting with TIMES get their own metrics; any other family falls
      ' back to zzFontArial.
      If family = "SYMBOL" Then
        zzFontSymbol()
      ElseIf family.StartsWith("TIMES") Then
        aFONT(mvarFONTCount).Initialize()
        aFONT(mvarFONTCount).BaseFont = "TimesNewRoman"
        aFONT(mvarFONTCount).Height = 1107
        aFONT(mvarFONTCount).BaseLine = -216
        zzFontTimes_Greek(FontStyle)
        aFONT(mvarFONTCount).FontAlias = UCase$(aFONT(mvarFONTCount).BaseFont)
      Else
        zzFontArial(FontStyle)
      End If
      zzFontCharSet(Encoding)
      ' The key is added after the slot is made, which keeps its list index equal to
      ' mvarFONTCount.
      aFONTKEY.Add(key)
      mvarFontIndex = mvarFONTCount
    End If
    mvarFontSize = FontSize
    ' Every call writes a Tf to the current page, whether or not the slot is new; before any page
    ' exists, zzAddData drops the line.
    zzAddData("/F" & mvarFontIndex & " " & zzFSng(mvarFontSize) & " Tf")
  End Sub

  Public Sub SetLineWidth(ByVal Width As Single)
    mvarLineWidth = Width * mvarKUnit
    zzAddData(zzFSng(mvarLineWidth) & " w")
  End Sub

  Public Sub DrawRect(ByVal X As Single, ByVal Y As Single, ByVal Width As Single, ByVal Height As Single, Optional ByVal Options As pdfDrawOptions = pdfDrawOptions.pdfStroke, Optional ByVal Border As pdfBorder = pdfBorder.pdfBorderAll, Optional ByVal Radius As Single = 0)
    'X, Y is the top left corner; Border chooses the sides stroked, Radius rounds the corners
    If Options = pdfDrawOptions.pdfInvisible Then Exit Sub
    ' Y grows downwards from the top margin in the caller's units, while PDF's origin is at the
    ' bottom left. Example: a page height of 842, a top margin of 0, a factor of 1, Y 10 and
    ' Height 20 give y1 812 and y2 832.
    Dim x1 As Single = mvarMarginLeft + X * mvarKUnit, y1 As Single = mvarPageHeight - mvarMarginTop - (Y + Height) * mvarKUnit
    Dim x2 As Single = x1 + Width * mvarKUnit, y2 As Single = y1 + Height * mvarKUnit
    ' The radius is capped at half the shorter side, so a large Radius gives round ends rather
    ' than curves that cross.
    Dim r As Single = Math.Min(Radius * mvarKUnit, Math.Min(x2 - x1, y2 - y1) / 2)
    Dim path As String
    If r > 0 Then
      ' Each corner is a Bezier curve whose control points lie c from the corner along its two
      ' sides; the path starts just right of the bottom left corner and runs counterclockwise.
      Dim c As Single = r * 0.4477F
      path = zzFSng(x1 + r) & " " & zzFSng(y1) & " m " & zzFSng(x2 - r) & " " & zzFSng(y1) & " l " & zzFSng(x2 - c) & " " & zzFSng(y1) & " " & zzFSng(x2) & " " & zzFSng(y1 + c) & " " & zzFSng(x2) & " " & zzFSng(y1 + r) & " c " & _
        zzFSng(x2) & " " & zzFSng(y2 - r) & " l " & zzFSng(x2) & " " & zzFSng(y2 - c) & " " & zzFSng(x2 - c) & " " & zzFSng(y2) & " " & zzFSng(x2 - r) & " " & zzFSng(y2) & " c " & _
        zzFSng(x1 + r) & " " & zzFSng(y2) & " l " & zzFSng(x1 + c) & " " & zzFSng(y2) & " " & zzFSng(x1) & " " & zzFSng(y2 - c) & " " & zzFSng(x1) & " " & zzFSng(y2 - r) & " c " & _
        zzFSng(x1) & " " & zzFSng(y1 + r) & " l " & zzFSng(x1) & " " & zzFSng(y1 + c) & " " & zzFSng(x1 + c) & " " & zzFSng(y1) & " " & zzFSng(x1 + r) & " " & zzFSng(y1) & " c h"
    Else
      path = zzFSng(x1) & " " & zzFSng(y1) & " " & zzFSng(x2 - x1) & " " & zzFSng(y2 - y1) & " re"
    End If
    ' Fill is written before stroke so that the outline is painted over the fill.
    If (Options And pdfDrawOptions.pdfFill) <> 0 Then zzAddData(path & " f")
    If (Options And pdfDrawOptions.pdfStroke) <> 0 Then
      ' Only the full border strokes the path itself, rounded corners included; partial borders
      ' are straight segments along the chosen sides.
      If Border = pdfBorder.pdfBorderAll Then
        zzAddData(path & " S")
      Else
        If (Border And pdfBorder.pdfBorderLeft) <> 0 Then zzAddData(zzFSng(x1) & " " & zzFSng(y1) & " m " & zzFSng(x1) & " " & zzFSng(y2) & " l S")
        If (Border And pdfBorder.pdfBorderTop) <> 0 Then zzAddData(zzFSng(x1) & " " & zzFSng(y2) & " m " & zzFSng(x2) & " " & zzFSng(y2) & " l S")
        If (Border And pdfBorder.pdfBorderRight) <> 0 Then zzAddData(zzFSng(x2) & " " & zzFSng(y1) & " m " & zzFSng(x2) & " " & zzFSng(y2) & " l S")
        If (Border And pdfBorder.pdfBorderBottom) <> 0 Then zzAddData(zzFSng(x1) & " " & zzFSng(y1) & " m " & zzFSng(x2) & " " & zzFSng(y1) & " l S")
      End If
    End If
  End Sub

  Private Sub zzDrawText(ByVal X As Single, ByVal Y As Single, ByVal Width As Single, ByVal Text As String, ByVal Angle As Single, ByVal Alignment As pdfTextAlignment, ByVal LineFeed As Boolean)
    'Text with its top at X, Y in the current font; Width is the box it is aligned in, Angle turns it
    If mvarFontIndex = 0 Then Exit Sub
    Dim tw As Single = zzTextLength(Text, mvarFontIndex, mvarFontSize)
    Dim dx As Single = 0
    ' Alignment shifts the text within Width: with Width 100 and text 40 wide, dx is 60 for right,
    ' 30 for center and 0 for left.
    If Alignment = pdfTextAlignment.pdfAlignRight Then dx = Width - tw
    If Alignment = pdfTextAlignment.pdfAlignCenter Then dx = (Width - tw) / 2
    Dim px As Single = mvarMarginLeft + (X + dx) * mvarKUnit
    ' py is the baseline: the top minus the font's Height plus BaseLine, in thousandths of the
    ' size. With Height 1107 and BaseLine -216 at 12 points, it lies 891*12/1000 = 10.692 points
    ' below Y.
    Dim py As Single = mvarPageHeight - mvarMarginTop - Y * mvarKUnit - mvarFontSize * (aFONT(mvarFontIndex).Height + aFONT(mvarFontIndex).BaseLine) / 1000
    Dim a As Double = Angle * Math.PI / 180
    ' Text is encoded in the font's code page, then each byte becomes one Latin-1 character, so
    ' zzHex writes exactly those bytes.
    Dim bytes() As Byte = Encoding.GetEncoding(zzCodePage(aFONT(mvarFontIndex).Encoding)).GetBytes(Text)
    Dim s As String = "BT "
    If mvarColorText <> "" Then s &= mvarColorText & " " & mvarColorTextStencil & " "
    ' The Tm matrix is a rotation by Angle with the baseline point as its origin; at 0 degrees it
    ' reads 1 0 0 1 px py.
    s &= zzFSng(Math.Cos(a)) & " " & zzFSng(Math.Sin(a)) & " " & zzFSng(-Math.Sin(a)) & " " & zzFSng(Math.Cos(a)) & " " & zzFSng(px) & " " & zzFSng(py) & " Tm <" & zzHex(Latin1.GetString(bytes)) & "> Tj ET"
    zzAddData(s)
    ' A line feed moves down one font height in points; otherwise the position moves right past
    ' the alignment shift and the text.
    If LineFeed Then
      mvarCurrY += mvarFontSize * aFONT(mvarFontIndex).Height / 1000
    Else
      mvarCurrX += (dx + tw) * mvarKUnit
    End If
  End Sub

  Private Function zzTextLength(ByVal Text As String, ByVal FontIndex As Integer, ByVal FontSize As Single) As Single
    'Width of Text in the scale unit
    If FontIndex = 0 Then Return 0
    Dim w As Single = 0
    ' Widths are in thousandths of the font size: a width of 500 at 10 points adds 5, and each
    ' space also adds the word spacing.
    For Each b As Byte In Encoding.GetEncoding(zzCodePage(aFONT(FontIndex).Encoding)).GetBytes(Text)
      w += aFONT(FontIndex).Widths(b) * FontSize / 1000
      If b = 32 Then w += mvarWordSpacing * mvarKUnit
    Next
    ' Text scaling is a percentage, and dividing by the scale factor returns the width in the
    ' caller's units.
    Return w * mvarTextScaling / 100 / mvarKUnit
  End Function

  Private Function zzCodePage(ByVal Enc As pdfEncoding) As Integer
    ' The array is indexed by the pdfEncoding value, so its order must follow the enum:
    ' pdfEncGreek, value 1, maps to 1253.
    Return New Integer() {1252, 1253, 1254, 1257, 1251, 1250}(Enc)
  End Function

  Private Sub zzParseColor(ByRef Color As String, ByRef Stencil As String)
    'A colour "#RRGGBB" becomes the operands "r g b" and its operator rg; anything else none
    Stencil = ""
    ' Example: "#FF8000" gives "1 0.502 0" and "rg". Nothing, a short value or non-hex input
    ' clears Color, so the setters below write nothing.
    If Color Is Nothing OrElse Not System.Text.RegularExpressions.Regex.IsMatch(Color, "^#[0-9A-Fa-f]{6}$") Then
      Color = ""
      Exit Sub
    End If
    Dim rgb As String = ""
    For i As Integer = 0 To 2
      rgb &= zzFSng(Convert.ToInt32(Color.Substring(1 + 2 * i, 2), 16) / 255) & If(i < 2, " ", "")
    Next
    Color = rgb
    Stencil = "rg"
  End Sub

  Private Sub zzSetColorLine(ByVal Color As String, ByVal Stencil As String)
    ' Upper-case RG is the stroking operator, while lower-case rg in zzSetColorFill is the filling
    ' one.
    If Color <> "" Then zzAddData(Color & " " & UCase$(Stencil))
  End Sub

  Private Sub zzSetColorFill(ByVal Color As String, ByVal Stencil As String)
    If Color <> "" Then zzAddData(Color & " " & Stencil)
  End Sub
#End Region

#Region "Protection"
  Private Function zzMD5(ByVal Text As String) As String
    'The 16 byte digest as characters 0-255
    Using md As Security.Cryptography.MD5 = Security.Cryptography.MD5.Create()
      ' Both directions go through Latin-1, so each byte maps to one character and back without
      ' loss.
      Return Latin1.GetString(md.ComputeHash(Latin1.GetBytes(Text)))
    End Using
  End Function

  Private Function zzToRC4(ByVal Key As String, ByVal Data() As Byte, ByVal Start As Integer) As Byte()
    'RC4 of Data from index Start on, with the characters of Key as the key bytes
    Dim k() As Byte = Latin1.GetBytes(Key)
    ' The first loop mixes the 256-entry state with the key bytes, repeating the key when it is
    ' shorter; an empty Key makes i Mod 0 throw.
    Dim s(255) As Byte, i, j As Integer, t As Byte
    For i = 0 To 255
      s(i) = CByte(i)
    Next
    j = 0
    For i = 0 To 255
      j = (j + s(i) + k(i Mod k.Length)) And 255
      t = s(i) : s(i) = s(j) : s(j) = t
    Next
    ' Bytes before Start are copied unchanged and the keystream begins at Start; the same call
    ' both encrypts and decrypts.
    Dim out() As Byte = CType(Data.Clone(), Byte())
    i = 0 : j = 0
    For n As Integer = Start To Data.Length - 1
      i = (i + 1) And 255
      j = (j + s(i)) And 255
      t = s(i) : s(i) = s(j) : s(j) = t
      out(n) = Data(n) Xor s((CInt(s(i)) + s(j)) And 255)
    Next
    Return out
  End Function

  Private Function zzHex(ByVal Value As Object) As String
    'A number in hexadecimal with an even count of digits, or the bytes of a string
    If TypeOf Value Is String Then Return BitConverter.ToString(Latin1.GetBytes(Value)).Replace("-", "")
    ' Hex(10) is "A", which is padded to "0A"; a string "AB" gives "4142".
    Dim h As String = Hex(Value)
    Return If(h.Length Mod 2 = 1, "0" & h, h)
  End Function

  Private Sub zzSetReaderSpec(ByVal Spec As pdfSpecOptions)
    ' pdfAcrobat50, whose value is 4, gives "1.4".
    mvarReaderSpec = "1." & CInt(Spec)
  End Sub

  Private Function zzPValue() As Integer
    'The permissions as the signed 32 bit number PDF writes
    Dim p As Long = mvarPValue And &HFFFFFFFFL
    If p > Integer.MaxValue Then p -= &H100000000L
    Return CInt(p)
  End Function
#End Region

#Region "Output"
  ''' <summary>
  ''' Drawing before the first BeginPage is dropped; after that, each line goes to the last page
  ''' made.
  ''' </summary>
  Private Sub zzAddData(ByVal Data As String)
    'One line of the current page's content
    If mvarPAGECount > 0 Then aPAGE(mvarPAGECount - 1).Content.Append(Data).Append(vbLf)
  End Sub

  ''' <summary>
  ''' With the format 0.####, 1.23456 is written as 1.2346 and 2 as 2, always with a dot.
  ''' </summary>
  Private Function zzFSng(ByVal Value As Double) As String
    'A number as PDF writes it, with a dot whatever the culture
    Return Math.Round(Value, 4).ToString("0.####", Globalization.CultureInfo.InvariantCulture)
  End Function

  Private Function zzString(ByVal Text As String, ByVal ObjId As Short) As String
    'A string of object ObjId, encrypted when the document is protected
    Dim b() As Byte = Latin1.GetBytes(Text)
    ' With protection on, the bytes go through RC4 keyed by zzFromId2Key(ObjId) before they are
    ' written as hex.
    If mvarEncryption Then b = zzToRC4(zzFromId2Key(ObjId), b, 0)
    Return "<" & BitConverter.ToString(b).Replace("-", "") & ">"
  End Function

  Private Sub zzObject(ByVal Body As MemoryStream, ByVal Offsets As List(Of Long), ByVal Dict As String, Optional ByVal Stream() As Byte = Nothing)
    'The next object: its dictionary, then its stream, encrypted with the object's key
    Offsets.Add(Body.Length)
    mvarIdObj = Offsets.Count
    ' Dict is left open: when a stream is given, this method adds /Length and the closing >>, so
    ' callers close the dictionary themselves only when they pass no stream.
    zzWrite(Body, mvarIdObj & " 0 obj" & vbLf & Dict)
    If Stream IsNot Nothing Then
      If mvarEncryption Then Stream = zzToRC4(zzFromId2Key(0), Stream, 0)
      ' The length is that of the bytes as they are written, after compression and encryption.
      zzWrite(Body, " /Length " & Stream.Length & " >>" & vbLf & "stream" & vbLf)
      Body.Write(Stream, 0, Stream.Length)
      zzWrite(Body, vbLf & "endstream")
    End If
    zzWrite(Body, vbLf & "endobj" & vbLf)
  End Sub

  Private Sub zzWrite(ByVal Body As MemoryStream, ByVal Text As String)
    Dim b() As Byte = Latin1.GetBytes(Text)
    Body.Write(b, 0, b.Length)
  End Sub

  Private Function zzDeflate(ByVal Data() As Byte) As Byte()
    'zlib stream: header, deflate, Adler-32
    Using ms As New MemoryStream
      ' 78 9C is a zlib header; DeflateStream writes raw deflate data, so the header and checksum
      ' are added by hand around it.
      ms.WriteByte(&H78) : ms.WriteByte(&H9C)
      ' leaveOpen True keeps ms usable after the deflate stream closes, and closing it flushes all
      ' data before the checksum is appended.
      Using z As New Compression.DeflateStream(ms, Compression.CompressionMode.Compress, True)
        z.Write(Data, 0, Data.Length)
      End Using
      ' The Adler-32 of the uncompressed data, written big-endian: for the single byte 97, a and b
      ' are both 98 and the four bytes are 00 62 00 62.
      Dim a As Long = 1, b As Long = 0
      For Each d As Byte In Data
        a = (a + d) Mod 65521
        b = (b + a) Mod 65521
      Next
      Dim adler As Long = (b << 16) Or a
      ms.WriteByte(CByte((adler >> 24) And 255)) : ms.WriteByte(CByte((adler >> 16) And 255))
      ms.WriteByte(CByte((adler >> 8) And 255)) : ms.WriteByte(CByte(adler And 255))
      Return ms.ToArray
    End Using
  End Function
#End Region

End Class
