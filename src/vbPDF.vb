Partial Friend Class vbPDF

#Region "Private Constants"
  ''' <summary>
  ''' Returned by the Version property. The 40-bit branch of SetProtection also appends it to
  ''' mvarDocProducer to build mvarFileID, so changing it changes every key derived from that ID.
  ''' </summary>
  Private Const LIBVERSION = "0.0.1" 'Library Version
#End Region

#Region "Properties"

  'Private Read/Write Properties
  Private mvarEncryption As Boolean 'Encryption State
  ''' <summary>
  ''' Set by SetProtection: 16 characters in 128-bit mode, 5 in the other mode. zzFromId2Key extends
  ''' it per object before hashing.
  ''' </summary>
  Private mvarEncryptionKey As String 'Encryption Key
  ''' <summary>
  ''' 32-character value computed by SetProtection from the padded user password, the owner value
  ''' and the file ID.
  ''' </summary>
  Private mvarUValue As String
  ''' <summary>
  ''' 32-character RC4 result computed by SetProtection from the padded passwords. It is also hashed
  ''' into the user value and the encryption key, so it must be computed before either of them.
  ''' </summary>
  Private mvarOValue As String
  ''' <summary>
  ''' Filled from tmp at the end of SetProtection, by prefixing the hex text "FFFFFF" to the low
  ''' byte(s) of tmp and parsing the result as a number.
  ''' </summary>
  Private mvarPValue As Long
  ''' <summary>
  ''' Used by zzFromId2Key whenever it is called with ObjId 0.
  ''' </summary>
  Private mvarIdObj As Integer 'ID current obect
  ''' <summary>
  ''' Number of MD5 characters kept as each per-object key: 16 in 128-bit mode, 10 otherwise.
  ''' </summary>
  Private mvarRC4KeyLength As Byte 'Key length
  ''' <summary>
  ''' The 128-bit branch of SetProtection hashes this as it stands, so it must already be set. The
  ''' 40-bit branch overwrites it before use.
  ''' </summary>
  Private mvarFileID As String 'File ID
  Private mvarDocProducer As String 'Document Producer Property

  'Private Read/Write properties
  Private mvarPageWidth As Single 'Page Width
  Private mvarPageHeight As Single 'Page Height
  ''' <summary>
  ''' Multiplier from the caller's units to stored units. For example, SetScale with pdfInch gives
  ''' 72, so SetXY(1, 2) stores 72 and 144. SetScale must run before SetPaperSize(pdfUserSize) and
  ''' SetXY, because they multiply by the current value.
  ''' </summary>
  Private mvarKUnit As Single 'Scale unit
  Private mvarColorFill As String 'Fill color
  Private mvarColorFillStencil As String 'Colore riempimento stencil
  Private mvarColorFillEmpty As Boolean 'Fill color transparent status
  Private mvarColorText As String 'Text color
  Private mvarColorTextStencil As String 'Text color Stencil
  Private mvarColorTextEmpty As Boolean 'Text color transparent status
  Private mvarColorLine As String 'Line color
  Private mvarColorLineStencil As String 'Line Color Stencil
  Private mvarColorLineEmpty As Boolean 'Line color transparent status
  ''' <summary>
  ''' Stored already multiplied by mvarKUnit. WriteText and WriteTextLn divide by it again before
  ''' drawing.
  ''' </summary>
  Private mvarCurrX, mvarCurrY As Single 'Current position coordinates
  Private mvarWordSpacing As Single 'Word spacing
  Private mvarTextScaling As Single 'Text scaling
  Private mvarFontSize As Single 'Font size
  Private mvarFontIndex As Integer 'Font array index

  'Document elements property
  Private mvarViewerPreference As pdfViewerPreference
#End Region 'Properties

#Region "Variables"
  'Structured informations variables
  Private aSTAG() As StyleTag 'type tag
  ''' <summary>
  ''' Number of used slots in aSTAG. Slots run from 1 to this count, slot 0 is never used, and
  ''' SetTextTag caps the count at 255.
  ''' </summary>
  Private mvarSTAGCount As Long

  Private aTABLE() As TableDescriptor 'TABLE array
  Private mvarTableCount As Long

  Private aFONT() As FontDescriptor 'FONT array

  ''' <summary>
  ''' Indexed from 1 to mvarPAGECount. SwapPages exchanges entries here and renumbers links and
  ''' bookmarks to match.
  ''' </summary>
  Private aPAGEINDEX() As Integer 'PAGE index array
  Private mvarPAGECount As Integer 'PAGE number

  Private mvarBMCount As Integer 'BOOKMARK number
  ''' <summary>
  ''' Each entry's Page is a position in aPAGEINDEX. SwapPages keeps these in step when two pages
  ''' trade places.
  ''' </summary>
  Private aBOOKMARK() As BookmarkDescriptor 'BOOKMARK array

  Private aLINK() As LinkDescriptor 'LINK array
  Private mvarLINKCount As Integer 'LINK number

  'Graph variables
  Private mvarGSCount As Integer 'GRAPHIC STATUS number
  ''' <summary>
  ''' Stack of saved states. The entry at mvarGSCount is the top, and zzRestoreGraphicState pops it.
  ''' </summary>
  Private aSTATE() As GraphicState 'GRAPHIC STATUS array

#End Region 'Variables

  ''' <summary>
  ''' Width and height are set directly for the named sizes. For example, pdfLetter gives 612 by
  ''' 792, which is 8.5 by 11 at 72 per inch. Only pdfUserSize uses UserWidth and UserHeight, scaled
  ''' by the current mvarKUnit. Any value with no matching Case leaves the previous size untouched.
  ''' </summary>
  Public Sub SetPaperSize(ByVal PaperSize As pdfPaperSize, Optional ByVal UserWidth As Single = 0, Optional ByVal UserHeight As Single = 0)

    'Set Paper sizes
    Select Case PaperSize
      Case pdfPaperSize.pdfLetter
        mvarPageWidth = 612
        mvarPageHeight = 792
      Case pdfPaperSize.pdfLetterR
        mvarPageWidth = 792
        mvarPageHeight = 612
      Case pdfPaperSize.pdfTabloid
        mvarPageWidth = 792
        mvarPageHeight = 1224
      Case pdfPaperSize.pdfTabloidR
        mvarPageWidth = 1224
        mvarPageHeight = 792
      Case pdfPaperSize.pdfLegal
        mvarPageWidth = 612
        mvarPageHeight = 1008
      Case pdfPaperSize.pdfLegalR
        mvarPageWidth = 1008
        mvarPageHeight = 612
      Case pdfPaperSize.pdfStatement
        mvarPageWidth = 396
        mvarPageHeight = 612
      Case pdfPaperSize.pdfStatementR
        mvarPageWidth = 612
        mvarPageHeight = 396
      Case pdfPaperSize.pdfExecutive
        mvarPageWidth = 522
        mvarPageHeight = 756
      Case pdfPaperSize.pdfExecutiveR
        mvarPageWidth = 756
        mvarPageHeight = 522
      Case pdfPaperSize.pdfA0
        mvarPageWidth = 2384
        mvarPageHeight = 3371
      Case pdfPaperSize.pdfA1
        mvarPageWidth = 1685
        mvarPageHeight = 2384
      Case pdfPaperSize.pdfA1R
        mvarPageWidth = 2384
        mvarPageHeight = 1685
      Case pdfPaperSize.pdfA2
        mvarPageWidth = 1192
        mvarPageHeight = 1685
      Case pdfPaperSize.pdfA2R
        mvarPageWidth = 1685
        mvarPageHeight = 1192
      Case pdfPaperSize.pdfA3
        mvarPageWidth = 842
        mvarPageHeight = 1192
      Case pdfPaperSize.pdfA3R
        mvarPageWidth = 1192
        mvarPageHeight = 842
      Case pdfPaperSize.pdfA4
        mvarPageWidth = 596
        mvarPageHeight = 842
      Case pdfPaperSize.pdfA4R
        mvarPageWidth = 842
        mvarPageHeight = 596
      Case pdfPaperSize.pdfA5
        mvarPageWidth = 421
        mvarPageHeight = 596
      Case pdfPaperSize.pdfA5R
        mvarPageWidth = 596
        mvarPageHeight = 421
      Case pdfPaperSize.pdfA6
        mvarPageWidth = 298
        mvarPageHeight = 421
      Case pdfPaperSize.pdfA6R
        mvarPageWidth = 421
        mvarPageHeight = 298
      Case pdfPaperSize.pdfA7
        mvarPageWidth = 210
        mvarPageHeight = 298
      Case pdfPaperSize.pdfA7R
        mvarPageWidth = 298
        mvarPageHeight = 210
      ' With mvarKUnit 72/25.4 (millimetres), 210 by 297 gives about 595.3 by 841.9. With the
      ' default arguments of 0, both dimensions become 0.
      Case pdfPaperSize.pdfUserSize
        mvarPageWidth = mvarKUnit * UserWidth
        mvarPageHeight = mvarKUnit * UserHeight
    End Select

  End Sub 'SetPaperSize
  ''' <summary>
  ''' Builds the owner value, user value and document key that the per-object keys of zzFromId2Key
  ''' depend on. It reads mvarFileID in 128-bit mode, so the file ID must be set first. Each call
  ''' replaces all previous values.
  ''' </summary>
  Public Sub SetProtection(ByVal Mode As pdfProtectionMode, Optional ByVal OwnerPwd As String = "", Optional ByVal UserPwd As String = "")

    'Set document Protection
    Dim i As Integer
    Dim bPc() As Byte
    Dim d2 As Long
    Dim lPKey As String
    Dim lUkey As Long
    Dim ET As Byte
    Dim tmp As Integer
    Dim lMD5 As String
    Dim lNky As String = String.Empty
    ' Holds the 32 bytes that the 40-bit branch feeds into RC4.
    Dim lPC(0 To 31) As Byte
    Dim vbPDFPASSWORD(0 To 31) As String
    vbPDFPASSWORD(0) = Convert.ToChar(40)
    vbPDFPASSWORD(1) = Convert.ToChar(191)
    vbPDFPASSWORD(2) = Convert.ToChar(78)
    vbPDFPASSWORD(3) = Convert.ToChar(94)
    vbPDFPASSWORD(4) = Convert.ToChar(78)
    vbPDFPASSWORD(5) = Convert.ToChar(117)
    vbPDFPASSWORD(6) = Convert.ToChar(138)
    vbPDFPASSWORD(7) = Convert.ToChar(65)
    vbPDFPASSWORD(8) = Convert.ToChar(100)
    vbPDFPASSWORD(9) = Convert.ToChar(0)
    vbPDFPASSWORD(10) = Convert.ToChar(78)
    vbPDFPASSWORD(11) = Convert.ToChar(86)
    vbPDFPASSWORD(12) = Convert.ToChar(255)
    vbPDFPASSWORD(13) = Convert.ToChar(250)
    vbPDFPASSWORD(14) = Convert.ToChar(1)
    vbPDFPASSWORD(15) = Convert.ToChar(8)
    vbPDFPASSWORD(16) = Convert.ToChar(46)
    vbPDFPASSWORD(17) = Convert.ToChar(46)
    vbPDFPASSWORD(18) = Convert.ToChar(0)
    vbPDFPASSWORD(19) = Convert.ToChar(182)
    vbPDFPASSWORD(20) = Convert.ToChar(208)
    vbPDFPASSWORD(21) = Convert.ToChar(104)
    vbPDFPASSWORD(22) = Convert.ToChar(62)
    vbPDFPASSWORD(23) = Convert.ToChar(128)
    vbPDFPASSWORD(24) = Convert.ToChar(47)
    vbPDFPASSWORD(25) = Convert.ToChar(12)
    vbPDFPASSWORD(26) = Convert.ToChar(169)
    vbPDFPASSWORD(27) = Convert.ToChar(254)
    vbPDFPASSWORD(28) = Convert.ToChar(100)
    vbPDFPASSWORD(29) = Convert.ToChar(83)
    vbPDFPASSWORD(30) = Convert.ToChar(105)
    vbPDFPASSWORD(31) = Convert.ToChar(122)
    ' The 32-character constant is used both to pad the passwords and, in both branches, to build
    ' the user value.
    lPKey = String.Concat(vbPDFPASSWORD)
    Dim lpd As String
    vbPDFPASSWORD(0) = Convert.ToChar(40)
    vbPDFPASSWORD(1) = Convert.ToChar(191)
    vbPDFPASSWORD(2) = Convert.ToChar(78)
    vbPDFPASSWORD(3) = Convert.ToChar(94)
    vbPDFPASSWORD(4) = Convert.ToChar(78)
    vbPDFPASSWORD(5) = Convert.ToChar(117)
    vbPDFPASSWORD(6) = Convert.ToChar(138)
    vbPDFPASSWORD(7) = Convert.ToChar(65)
    vbPDFPASSWORD(8) = Convert.ToChar(100)
    vbPDFPASSWORD(9) = Convert.ToChar(0)
    vbPDFPASSWORD(10) = Convert.ToChar(78)
    vbPDFPASSWORD(11) = Convert.ToChar(86)
    vbPDFPASSWORD(12) = Convert.ToChar(255)
    vbPDFPASSWORD(13) = Convert.ToChar(250)
    vbPDFPASSWORD(14) = Convert.ToChar(1)
    vbPDFPASSWORD(15) = Convert.ToChar(8)
    vbPDFPASSWORD(16) = Convert.ToChar(46)
    vbPDFPASSWORD(17) = Convert.ToChar(46)
    vbPDFPASSWORD(18) = Convert.ToChar(0)
    vbPDFPASSWORD(19) = Convert.ToChar(182)
    vbPDFPASSWORD(20) = Convert.ToChar(208)
    vbPDFPASSWORD(21) = Convert.ToChar(104)
    vbPDFPASSWORD(22) = Convert.ToChar(62)
    vbPDFPASSWORD(23) = Convert.ToChar(128)
    vbPDFPASSWORD(24) = Convert.ToChar(47)
    vbPDFPASSWORD(25) = Convert.ToChar(12)
    vbPDFPASSWORD(26) = Convert.ToChar(169)
    vbPDFPASSWORD(27) = Convert.ToChar(254)
    vbPDFPASSWORD(28) = Convert.ToChar(100)
    vbPDFPASSWORD(29) = Convert.ToChar(83)
    vbPDFPASSWORD(30) = Convert.ToChar(105)
    vbPDFPASSWORD(31) = Convert.ToChar(122)
    lPKey = String.Concat(vbPDFPASSWORD)

    lMD5 = String.Empty

    ' A blank or whitespace-only owner password falls back to the user password, so an empty owner
    ' password never reaches the hash.
    If OwnerPwd.Trim = String.Empty Then
      OwnerPwd = UserPwd
    End If

    ' Encryption is switched on for any Mode, including one with no permission bits.
    mvarEncryption = True

    ' Each password becomes exactly 32 characters. A short password is padded with the start of
    ' the constant, and a longer one is cut to its first 32 characters.
    UserPwd = Left(UserPwd & lPKey, 32)
    OwnerPwd = Left(OwnerPwd & lPKey, 32)

    ' The 128-bit flag selects a 16-character key with repeated hashing. Any Mode without it takes
    ' the 5-character-key branch below.
    If (Mode And pdfProtectionMode.pdfRC4_128bit) <> 0 Then

      mvarRC4KeyLength = 16
      zzSetReaderSpec(pdfSpecOptions.pdfAcrobat50)

      ' The low 12 bits of Mode are added to &HF0C0 and kept to 16 bits. For example, if Mode And
      ' 4095 is 4, tmp is &HF0C4 (61636), so lUkey becomes &HC4 (196) and d2 becomes &HF0 (240).
      tmp = (&HF0C0 + (Mode And 4095)) And 65535
      lUkey = tmp And 255
      ' Division binds tighter than And, so the high byte is shifted down first and then masked to
      ' one byte.
      d2 = (tmp And 65280) / 256 And 255
      'Generate the owner value
      lMD5 = zzMD5(OwnerPwd)
      ' The hash of the owner password is rehashed 50 more times before its first 16 characters
      ' become the RC4 key.
      For ET = 1 To 50
        lMD5 = zzMD5(lMD5)
      Next
      lNky = Left(lMD5, 16)
      ' The padded user password is encrypted first with the unmodified key.
      bPc = zzToRC4(lNky, Latin1.GetBytes(UserPwd), 0)
      ' Nineteen more RC4 passes follow, each keyed by the 16 key characters XORed with the pass
      ' number. For example, a key character &H41 in pass 3 becomes &H42.
      For ET = 1 To 19
        lpd = String.Empty
        For i = 1 To 16
          lpd = lpd & Convert.ToChar(AscW(Mid(lNky, i, 1)) Xor ET)
        Next i
        bPc = zzToRC4(lpd, bPc, 0)
      Next ET
      ' The 32 encrypted bytes become the owner value. That value then goes into the user value
      ' and the key hashes, so this order cannot change.
      mvarOValue = Latin1.GetString(bPc)
      'Generate the U value
      lMD5 = zzMD5(UserPwd & mvarOValue & Convert.ToChar(lUkey) & Convert.ToChar(d2) & Convert.ToChar(255) & Convert.ToChar(255) & mvarFileID)
      ' The same 50-round rehash as for the owner key, applied to the hash of password, owner
      ' value, permission bytes and file ID.
      For ET = 1 To 50
        lMD5 = zzMD5(lMD5)
      Next
      lNky = Left(lMD5, 16)
      ' Only the first 16 characters of the hash of the constant plus file ID are encrypted to
      ' form the user value.
      lMD5 = Left(zzMD5(lPKey & mvarFileID), 16)
      bPc = zzToRC4(lNky, Latin1.GetBytes(lMD5), 0)
      For ET = 1 To 19
        lpd = String.Empty
        For i = 1 To 16
          lpd = lpd & Convert.ToChar(AscW(lNky.Substring(i - 1, 1)) Xor ET)
        Next i
        bPc = zzToRC4(lpd, bPc, 0)
      Next ET
      ' The 16 encrypted characters are filled out with 16 spaces to reach the required 32.
      mvarUValue = Left(Latin1.GetString(bPc) & String.Empty.PadLeft(16), 32)
      'Set The Encryption Key
      mvarEncryptionKey = zzMD5(UserPwd & mvarOValue & Convert.ToChar(lUkey) & Convert.ToChar(d2) & Convert.ToChar(255) & Convert.ToChar(255) & mvarFileID)
      ' Repeats the user-key derivation exactly, so the document key equals the key used for the
      ' user value.
      For ET = 1 To 50
        mvarEncryptionKey = zzMD5(mvarEncryptionKey)
      Next
      mvarEncryptionKey = Left(mvarEncryptionKey, 16)

    Else

      ' Addition binds tighter than And, so this is (192 + Mode) And 255. A Mode of 4 gives 196.
      tmp = 192 + Mode And 255
      ' Room for the 5-character key plus the 3 object-number and 2 zero characters that
      ' zzFromId2Key appends.
      mvarRC4KeyLength = 10
      'Generate the Owner value
      For ET = 0 To 31
        ' Relies on the 32-character padding above. A character code above 255 makes
        ' Convert.ToByte throw.
        lPC(ET) = Convert.ToByte(AscW(UserPwd.Substring(ET, 1)))
      Next
      ' The owner value is the padded user password encrypted with the first 5 characters of the
      ' owner password's hash.
      mvarOValue = Latin1.GetString(zzToRC4(Left(zzMD5(OwnerPwd), 5), lPC, 0))
      ' The file ID is replaced here, after the owner value is computed and before the key hash
      ' reads it.
      mvarFileID = mvarDocProducer & LIBVERSION
      For ET = 0 To 31
        lPC(ET) = Convert.ToByte(AscW(lPKey.Substring(ET, 1)))
      Next

      ' The document key is the first 5 characters of the hash of user password, owner value,
      ' permission byte, three 255 characters and the file ID.
      mvarEncryptionKey = Left(zzMD5(UserPwd & mvarOValue & Convert.ToChar(tmp) & Convert.ToChar(255) & Convert.ToChar(255) & Convert.ToChar(255) & mvarFileID), 5)
      ' The user value is the padding constant encrypted with the document key.
      mvarUValue = Latin1.GetString(zzToRC4(mvarEncryptionKey, lPC, 0))

    End If
    'Set the Permission value
    mvarPValue = CLng(Val("&hFFFFFF" & zzHex(tmp)))

  End Sub 'SetProtection
  Public Sub SetScale(ByVal ScaleMode As pdfScaleMode, Optional ByVal UserFactor As Single = 1)
    ' Any value with no matching Case leaves mvarKUnit unchanged.
    Select Case ScaleMode
      Case pdfScaleMode.pdf72PxInch
        mvarKUnit = 1
      Case pdfScaleMode.pdfInch
        mvarKUnit = 72
      Case pdfScaleMode.pdfCentimeter
        ' About 28.35 stored units per centimetre.
        mvarKUnit = 72 / 2.54
      Case pdfScaleMode.pdfMillimeter
        mvarKUnit = 72 / 25.4
      Case pdfScaleMode.pdfUserScale
        mvarKUnit = UserFactor
    End Select
  End Sub

  Public Sub SetTextHorizontalScaling(ByVal W As Single)

    mvarTextScaling = W
    ' The value is written into the content as given, not scaled by mvarKUnit.
    zzAddData(zzFSng(mvarTextScaling) & " Tz")

  End Sub
  Public Sub SetTextMode(ByVal Mode As pdfTextMode)

    zzAddData(Convert.ToInt32(Mode) & " Tr")

  End Sub
  ''' <summary>
  ''' A non-empty TagName creates the tag or overwrites the existing tag with that exact name. An
  ''' empty TagName forgets every tag by zeroing the count.
  ''' </summary>
  Public Sub SetTextTag(Optional ByVal TagName As String = "", Optional ByVal FontFamily As String = "", Optional ByVal FontSize As Single = 0, Optional ByVal FontStyle As pdfFontStyle = -1, Optional ByVal Encoding As pdfEncoding = pdfEncoding.pdfWinAnsiEncoding, Optional ByVal FontColor As String = "", Optional ByVal BackColor As String = "")

    Dim i, iStag As Integer
    Dim lRet As String = String.Empty
    If TagName <> String.Empty Then
      'Named style tag
      For i = 1 To mvarSTAGCount
        ' The length test is a cheap filter before the full string comparison.
        If (aSTAG(i).TagName.Length = TagName.Length) AndAlso (aSTAG(i).TagName = TagName) Then
          iStag = i
          Exit For
        End If
      Next i
      ' When all 255 slots are used, a new name is dropped silently, but an existing name can
      ' still be updated.
      If iStag = 0 And mvarSTAGCount = 255 Then Exit Sub
      If iStag = 0 Then
        mvarSTAGCount = mvarSTAGCount + 1
        ' The array is reallocated whenever the count returns to 1, so tags from before an
        ' empty-name reset are discarded.
        If mvarSTAGCount = 1 Then ReDim aSTAG(255)
        iStag = mvarSTAGCount
      End If
      'Store style properties in array
      aSTAG(iStag).TagName = TagName
      aSTAG(iStag).FontFamily = FontFamily
      aSTAG(iStag).FontStyle = FontStyle
      aSTAG(iStag).FontEncoding = Encoding
      aSTAG(iStag).FontSize = FontSize
      zzParseColor(FontColor, lRet)
      aSTAG(iStag).FontColor = FontColor
      zzParseColor(BackColor, lRet)
      aSTAG(iStag).BackColor = BackColor
    Else
      'Empty style tag
      mvarSTAGCount = 0
    End If
  End Sub 'SetTextTag
  Public Sub SetViewerPreferences(ByVal Mode As pdfViewerPreference)

    mvarViewerPreference = Mode

  End Sub
  Public Sub SetWordSpacing(ByVal w As Single)

    mvarWordSpacing = w
    zzAddData(zzFSng(mvarWordSpacing) + " Tw")

  End Sub
  Public Sub SetXY(ByVal X As Single, ByVal Y As Single)

    mvarCurrX = mvarKUnit * X
    mvarCurrY = mvarKUnit * Y

  End Sub
  Public Sub SwapPages(ByVal FirstPage As Integer, ByVal SecondPage As Integer)

    Dim i As Integer
    ' Both pages must lie in 1..mvarPAGECount and differ. Otherwise nothing changes.
    If mvarPAGECount >= FirstPage And mvarPAGECount >= SecondPage And SecondPage > 0 And FirstPage > 0 And SecondPage <> FirstPage Then
      Dim tmp As Integer
      tmp = aPAGEINDEX(FirstPage)
      aPAGEINDEX(FirstPage) = aPAGEINDEX(SecondPage)
      aPAGEINDEX(SecondPage) = tmp
      'Adjust bookmark and link pages
      If mvarLINKCount > 0 Then
        For i = 1 To mvarLINKCount
          ' ElseIf matters: a link already moved to SecondPage must not be switched back within
          ' the same pass.
          If aLINK(i).Page = FirstPage Then
            aLINK(i).Page = SecondPage
          ElseIf aLINK(i).Page = SecondPage Then
            aLINK(i).Page = FirstPage
          End If
        Next i
      End If
      If mvarBMCount > 0 Then
        For i = 1 To mvarBMCount
          If aBOOKMARK(i).Page = FirstPage Then
            aBOOKMARK(i).Page = SecondPage
          ElseIf aBOOKMARK(i).Page = SecondPage Then
            aBOOKMARK(i).Page = FirstPage
          End If
        Next i
      End If
    End If

  End Sub
  ''' <summary>
  ''' Works only on the most recent table. Returns left, top, width and height, which stay all zero
  ''' when no table exists.
  ''' </summary>
  Public Function TableCell(ByVal Row As Integer, ByVal Col As Integer, Optional ByVal RowSpan As Integer = 1, Optional ByVal ColSpan As Integer = 1, Optional ByVal Options As pdfDrawOptions = pdfDrawOptions.pdfInvisible) As Single()

    Dim i As Integer, CellLeft, CellTop, CellWidth, CellHeight As Single
    Dim iLast As Integer
    Dim iRow As Integer
    Dim aRet(3) As Single
    If mvarTableCount > 0 Then
      i = mvarTableCount
      'Increase table row number if needed
      If Row + RowSpan - 1 > aTABLE(i).Rows Then
        iLast = aTABLE(i).Rows
        aTABLE(i).Rows = Row + RowSpan - 1
        ReDim Preserve aTABLE(i).RowsTop(aTABLE(i).Rows)
        For iRow = iLast + 1 To aTABLE(i).RowsTop.GetUpperBound(0)
          aTABLE(i).RowsTop(iRow) = aTABLE(i).RowsTop(iRow - 1) + aTABLE(i).RowHeight
        Next iRow
      End If
      'Set current cell
      aTABLE(i).CurCellRow = Row
      aTABLE(i).CurCellRowSpan = RowSpan
      ' Col is clamped to 1..Cols, and ColSpan is trimmed so the cell never passes the last
      ' column. Row is not clamped, only grown.
      If Col > aTABLE(i).Cols Then Col = aTABLE(i).Cols
      If Col < 1 Then Col = 1
      aTABLE(i).CurCellCol = Col
      If Col + ColSpan - 1 > aTABLE(i).Cols Then ColSpan = aTABLE(i).Cols - Col + 1
      If ColSpan < 1 Then ColSpan = 1
      aTABLE(i).CurCellColSpan = ColSpan
      'Determine cell size
      CellLeft = aTABLE(i).ColsLeft(aTABLE(i).CurCellCol - 1)
      CellTop = aTABLE(i).RowsTop(aTABLE(i).CurCellRow - 1)
      ' The width spans ColSpan columns. For example, with ColsLeft {0, 50, 120}, Col 1 and
      ' ColSpan 2, the width is 120.
      CellWidth = aTABLE(i).ColsLeft(aTABLE(i).CurCellCol + aTABLE(i).CurCellColSpan - 1) - aTABLE(i).ColsLeft(aTABLE(i).CurCellCol - 1)
      CellHeight = aTABLE(i).RowsTop(aTABLE(i).CurCellRow + aTABLE(i).CurCellRowSpan - 1) - aTABLE(i).RowsTop(aTABLE(i).CurCellRow - 1)
      'Draw cell
      Me.DrawRect(CellLeft, CellTop, CellWidth, CellHeight, Options, pdfBorder.pdfBorderAll, 0)
      'Store cell data in the array
      aRet(0) = CellLeft
      aRet(1) = CellTop
      aRet(2) = CellWidth
      aRet(3) = CellHeight
    End If

    Return aRet

  End Function 'TableCell
  Public Sub TableRowHeight(ByVal Value As Single)

    If mvarTableCount > 0 And Value > 0 Then
      aTABLE(mvarTableCount).RowHeight = Value
    End If

  End Sub

  Public Function GetTextHeight() As Single
    If mvarFontIndex > 0 Then
      ' Height is in thousandths of the font size. With size 12, Height 1000 and millimetre scale,
      ' the result is about 4.23. With no font selected, the function returns 0.
      Return mvarFontSize * aFONT(mvarFontIndex).Height / 1000 / mvarKUnit
    End If
  End Function
  Public Function GetTextWidth(ByVal Phrase As String) As Single
    Return zzTextLength(Phrase, mvarFontIndex, mvarFontSize)
  End Function
  Public ReadOnly Property Version() As String
    Get
      Version = vbPDF.LIBVERSION
    End Get
  End Property

  ''' <summary>
  ''' With a style, the font size drops to PercenteSize percent of its current value for this one
  ''' draw, and both it and mvarCurrY are restored afterwards.
  ''' </summary>
  Public Sub WriteText(ByVal Text As String, Optional ByVal TextStyle As pdfTextStyle = 0, Optional ByVal PercenteSize As Single = 66)

    'Write Text 
    Dim oldY, curY, d, oldSize As Single
    oldSize = mvarFontSize
    oldY = mvarCurrY
    If TextStyle = 0 Then
      curY = mvarCurrY / mvarKUnit
    Else
      'Set font size
      d = Me.GetTextHeight()
      ' d is taken first so that it reflects the full-size text height.
      mvarFontSize *= PercenteSize / 100
      'Set text position
      If TextStyle = pdfTextStyle.pdfCapital Then
        curY = mvarCurrY / mvarKUnit
      ElseIf TextStyle = pdfTextStyle.pdfSubScript Then
        ' The shift is the sum of both sizes times BaseLine/1000. For example, size 12 at 66%
        ' (7.92) with BaseLine 200 moves the text about 3.98 stored units.
        curY = (mvarCurrY - (oldSize + mvarFontSize) * aFONT(mvarFontIndex).BaseLine / 1000) / mvarKUnit
      ElseIf TextStyle = pdfTextStyle.pdfSuperScript Then
        curY = -d / 2 + (mvarCurrY - mvarFontSize * aFONT(mvarFontIndex).BaseLine / 1000) / mvarKUnit
      End If
    End If
    'Write string
    zzDrawText(mvarCurrX / mvarKUnit, curY, 0, Text, 0, pdfTextAlignment.pdfAlignLeft, False)
    'Restore original seetings
    mvarCurrY = oldY
    mvarFontSize = oldSize

  End Sub
  Public Sub WriteTextLn(ByVal Text As String)

    'Write Text and move to next line
    'Write string
    zzDrawText(mvarCurrX / mvarKUnit, mvarCurrY / mvarKUnit, 0, Text, 0, pdfTextAlignment.pdfAlignLeft, True)

  End Sub
#Region "zz Methods"

  ''' <summary>
  ''' Builds a per-object key. The object number goes into 6 hex digits, the 3 bytes are appended
  ''' low-order first and followed by two zero characters, and the result is hashed. For example,
  ''' 300 gives "00012c", so &amp;H2C, &amp;H01, &amp;H00 are appended. Only the first
  ''' mvarRC4KeyLength characters are kept.
  ''' </summary>
  Private Function zzFromId2Key(ByVal ObjId As Short) As String

    Dim bKEY, lId As String
    bKEY = String.Empty
    lId = String.Empty
    If ObjId = 0 Then ObjId = mvarIdObj
    lId = Right("000000" & ObjId.ToString("x6").Trim, 6)

    bKEY = mvarEncryptionKey & Convert.ToChar(Convert.ToInt32(lId.Substring(4, 2), 16)) & Convert.ToChar(Convert.ToInt32(lId.Substring(2, 2), 16)) & Convert.ToChar(Convert.ToInt32(lId.Substring(0, 2), 16)) & Convert.ToChar(0) & Convert.ToChar(0)

    Return Left(zzMD5(bKEY), mvarRC4KeyLength)

  End Function
  ''' <summary>
  ''' Pops the most recent saved state and reapplies it through the setters, so the output receives
  ''' the matching operators again. With an empty stack it does nothing.
  ''' </summary>
  Private Sub zzRestoreGraphicState()

    'Ripristina impostazioni grafiche
    Dim i As Integer
    If mvarGSCount > 0 Then
      i = mvarGSCount
      mvarCurrX = aSTATE(i).PosX
      mvarCurrY = aSTATE(i).PosY
      ' The scale is restored before SetLineWidth, because the stored line width is divided by the
      ' restored mvarKUnit.
      mvarKUnit = aSTATE(i).ScaleUnit
      mvarColorLine = aSTATE(i).ColorLine
      mvarColorLineStencil = aSTATE(i).ColorLineStencil
      mvarColorLineEmpty = aSTATE(i).ColorLineEmpty
      Me.zzSetColorLine(mvarColorLine, mvarColorLineStencil)
      mvarColorFill = aSTATE(i).ColorFill
      mvarColorFillStencil = aSTATE(i).ColorFillStencil
      mvarColorFillEmpty = aSTATE(i).ColorFillEmpty
      Me.zzSetColorFill(mvarColorFill, mvarColorFillStencil)
      ' Text colour is restored only into the fields. No setter is called for it here.
      mvarColorText = aSTATE(i).ColorText
      mvarColorTextStencil = aSTATE(i).ColorTextStencil
      mvarColorTextEmpty = aSTATE(i).ColorTextEmpty
      Me.SetLineWidth(aSTATE(i).LineWidth / mvarKUnit)
      Me.SetFont(aSTATE(i).FontFamily, aSTATE(i).FontSize, aSTATE(i).FontStyle, aSTATE(i).FontEncoding)
      mvarGSCount = mvarGSCount - 1
    End If

  End Sub

#End Region 'zz Methods

End Class
