' Fills the font-table slot at index mvarFONTCount with the metrics of a standard, non-TrueType
' font: Symbol with its own 256-entry width table, or Arial with widths supplied by a helper
' chosen from the slot's Encoding. A separate routine writes a PDF-style Differences map for the
' chosen code page into that same slot. Every routine reads mvarFONTCount rather than taking an
' index, so the caller must set it to the target slot before calling and keep it unchanged until
' all writes for that font are done. Each font builder ends by storing the upper-cased BaseFont as
' FontAlias.
Partial Friend Class vbPDF
    '-----------------------------------------------
    Private mvarFONTCount As Integer
    '-----------------------------------------------
    Private Sub zzFontSymbol()
        'o Prepei na dimiourgithei i grammatoseira gia to Symbol

        Dim i As Integer
        ' The slot index is taken from the shared counter, so this writes into whatever slot the
        ' caller has pointed mvarFONTCount at. The With block below and the FontAlias line use the
        ' counter directly, so it must not change during the call.
        i = mvarFONTCount
        ' Initialize runs before any field is assigned, so the values set below are the ones left
        ' in the slot.
        aFONT(i).Initialize()
        ' The slot is flagged as not TrueType because its metrics come from the built-in table
        ' below, not from a font file.
        aFONT(i).TrueTypeFont = False

        ' BaseFont is the name that FontAlias is derived from at the end, so "Symbol" becomes the
        ' alias "SYMBOL".
        aFONT(i).BaseFont = "Symbol"
        aFONT(i).Height = 1225 'apo 1000
        ' BaseLine is negative while Height is positive, and both are fixed for this font whatever
        ' the encoding.
        aFONT(i).BaseLine = -220

        ' This is the same slot as aFONT(i), written through the counter instead of the local
        ' copy.
        With aFONT(mvarFONTCount)
            ' An upper bound of 255 gives 256 elements, one per single-byte character code 0 to
            ' 255. Entry n is the width stored for code n.
            Dim aTMP(255) As Short
            ' Every code from 0 to 255 is assigned explicitly, so no entry is left at the default
            ' value of zero.
            aTMP(0) = 332
            aTMP(1) = 332
            aTMP(2) = 332
            aTMP(3) = 332
            aTMP(4) = 332
            aTMP(5) = 332
            aTMP(6) = 332
            aTMP(7) = 332
            aTMP(8) = 332
            aTMP(9) = 332
            aTMP(10) = 332
            aTMP(11) = 332
            aTMP(12) = 332
            aTMP(13) = 332
            aTMP(14) = 332
            aTMP(15) = 332
            aTMP(16) = 332
            aTMP(17) = 332
            aTMP(18) = 332
            aTMP(19) = 332
            aTMP(20) = 332
            aTMP(21) = 332
            aTMP(22) = 332
            aTMP(23) = 332
            aTMP(24) = 332
            aTMP(25) = 332
            aTMP(26) = 332
            aTMP(27) = 332
            aTMP(28) = 332
            aTMP(29) = 332
            ' Codes 30 and 31 break the run of equal values that covers 0 to 29.
            aTMP(30) = 600
            aTMP(31) = 600
            aTMP(32) = 250
            aTMP(33) = 333
            aTMP(34) = 713
            aTMP(35) = 500
            aTMP(36) = 549
            aTMP(37) = 833
            aTMP(38) = 778
            aTMP(39) = 439
            aTMP(40) = 333
            aTMP(41) = 333
            aTMP(42) = 500
            aTMP(43) = 549
            aTMP(44) = 250
            aTMP(45) = 549
            aTMP(46) = 250
            aTMP(47) = 278
            aTMP(48) = 500
            aTMP(49) = 500
            aTMP(50) = 500
            aTMP(51) = 500
            aTMP(52) = 500
            aTMP(53) = 500
            aTMP(54) = 500
            aTMP(55) = 500
            aTMP(56) = 500
            aTMP(57) = 500
            aTMP(58) = 278
            aTMP(59) = 278
            aTMP(60) = 549
            aTMP(61) = 549
            aTMP(62) = 549
            aTMP(63) = 444
            aTMP(64) = 549
            aTMP(65) = 722
            aTMP(66) = 667
            aTMP(67) = 722
            aTMP(68) = 612
            aTMP(69) = 611
            aTMP(70) = 763
            aTMP(71) = 603
            aTMP(72) = 722
            aTMP(73) = 333
            aTMP(74) = 631
            aTMP(75) = 722
            aTMP(76) = 686
            aTMP(77) = 889
            aTMP(78) = 722
            aTMP(79) = 722
            aTMP(80) = 768
            aTMP(81) = 741
            aTMP(82) = 556
            aTMP(83) = 592
            aTMP(84) = 611
            aTMP(85) = 690
            aTMP(86) = 439
            aTMP(87) = 768
            aTMP(88) = 645
            aTMP(89) = 795
            aTMP(90) = 611
            aTMP(91) = 333
            aTMP(92) = 863
            aTMP(93) = 333
            aTMP(94) = 658
            aTMP(95) = 500
            aTMP(96) = 500
            aTMP(97) = 631
            aTMP(98) = 549
            aTMP(99) = 549
            aTMP(100) = 494
            aTMP(101) = 439
            aTMP(102) = 521
            aTMP(103) = 411
            aTMP(104) = 603
            aTMP(105) = 329
            aTMP(106) = 603
            aTMP(107) = 549
            aTMP(108) = 549
            aTMP(109) = 576
            aTMP(110) = 521
            aTMP(111) = 549
            aTMP(112) = 549
            aTMP(113) = 521
            aTMP(114) = 549
            aTMP(115) = 603
            aTMP(116) = 439
            aTMP(117) = 576
            aTMP(118) = 713
            aTMP(119) = 686
            aTMP(120) = 493
            aTMP(121) = 686
            aTMP(122) = 494
            aTMP(123) = 480
            aTMP(124) = 200
            aTMP(125) = 480
            aTMP(126) = 549
            ' Codes 127 to 160 all take the same width.
            aTMP(127) = 600
            aTMP(128) = 600
            aTMP(129) = 600
            aTMP(130) = 600
            aTMP(131) = 600
            aTMP(132) = 600
            aTMP(133) = 600
            aTMP(134) = 600
            aTMP(135) = 600
            aTMP(136) = 600
            aTMP(137) = 600
            aTMP(138) = 600
            aTMP(139) = 600
            aTMP(140) = 600
            aTMP(141) = 600
            aTMP(142) = 600
            aTMP(143) = 600
            aTMP(144) = 600
            aTMP(145) = 600
            aTMP(146) = 600
            aTMP(147) = 600
            aTMP(148) = 600
            aTMP(149) = 600
            aTMP(150) = 600
            aTMP(151) = 600
            aTMP(152) = 600
            aTMP(153) = 600
            aTMP(154) = 600
            aTMP(155) = 600
            aTMP(156) = 600
            aTMP(157) = 600
            aTMP(158) = 600
            aTMP(159) = 600
            aTMP(160) = 600
            aTMP(161) = 620
            aTMP(162) = 247
            aTMP(163) = 549
            aTMP(164) = 167
            aTMP(165) = 713
            aTMP(166) = 500
            aTMP(167) = 753
            aTMP(168) = 753
            aTMP(169) = 753
            aTMP(170) = 753
            aTMP(171) = 1042
            aTMP(172) = 987
            aTMP(173) = 603
            aTMP(174) = 987
            aTMP(175) = 603
            aTMP(176) = 400
            aTMP(177) = 549
            aTMP(178) = 411
            aTMP(179) = 549
            aTMP(180) = 549
            aTMP(181) = 713
            aTMP(182) = 494
            aTMP(183) = 460
            aTMP(184) = 549
            aTMP(185) = 549
            aTMP(186) = 549
            aTMP(187) = 549
            aTMP(188) = 1000
            aTMP(189) = 603
            aTMP(190) = 1000
            aTMP(191) = 658
            aTMP(192) = 823
            aTMP(193) = 686
            aTMP(194) = 795
            aTMP(195) = 987
            aTMP(196) = 768
            aTMP(197) = 768
            aTMP(198) = 823
            aTMP(199) = 768
            aTMP(200) = 768
            aTMP(201) = 713
            aTMP(202) = 713
            aTMP(203) = 713
            aTMP(204) = 713
            aTMP(205) = 713
            aTMP(206) = 713
            aTMP(207) = 713
            aTMP(208) = 768
            aTMP(209) = 713
            aTMP(210) = 790
            aTMP(211) = 790
            aTMP(212) = 890
            aTMP(213) = 823
            aTMP(214) = 549
            aTMP(215) = 250
            aTMP(216) = 713
            aTMP(217) = 603
            aTMP(218) = 603
            aTMP(219) = 1042
            aTMP(220) = 987
            aTMP(221) = 603
            aTMP(222) = 987
            aTMP(223) = 603
            aTMP(224) = 494
            aTMP(225) = 329
            aTMP(226) = 790
            aTMP(227) = 790
            aTMP(228) = 786
            aTMP(229) = 713
            aTMP(230) = 384
            aTMP(231) = 384
            aTMP(232) = 384
            aTMP(233) = 384
            aTMP(234) = 384
            aTMP(235) = 384
            aTMP(236) = 494
            aTMP(237) = 494
            aTMP(238) = 494
            aTMP(239) = 494
            aTMP(240) = 600
            aTMP(241) = 329
            aTMP(242) = 274
            aTMP(243) = 686
            aTMP(244) = 686
            aTMP(245) = 686
            aTMP(246) = 384
            aTMP(247) = 384
            aTMP(248) = 384
            aTMP(249) = 384
            aTMP(250) = 384
            aTMP(251) = 384
            aTMP(252) = 494
            aTMP(253) = 494
            aTMP(254) = 494
            aTMP(255) = 600
            ' aTMP is declared inside this method, so each call builds a fresh array for the slot,
            ' and the whole table is assigned in a single step.
            .Widths = aTMP
        End With

        'apothikefsi tou onomatos tis grammatoseiras
        aFONT(mvarFONTCount).FontAlias = UCase$(aFONT(mvarFONTCount).BaseFont)
    End Sub
    '-----------------------------------------------
    Private Sub zzFontCharSet(ByVal Encoding As pdfEncoding)
        ' There is no Case Else, so any encoding not listed here, the default case in zzFontArial
        ' included, leaves MapTable as it was.
        Select Case Encoding
            Case pdfEncoding.pdfEncGreek
                ' Each map string uses the PDF Differences array form: a character code followed
                ' by the glyph name assigned to it. For example, "193 /Alpha" puts the glyph Alpha
                ' at code 193, and "/.notdef" marks a code as having no glyph. Every entry in this
                ' string gives its code explicitly, and codes that are not listed are not named
                ' here at all.
                aFONT(mvarFONTCount).MapTable = "[127 /.notdef 136 /.notdef 138 /.notdef 140 /.notdef 142 /.notdef 152 /.notdef 154 /.notdef 156 /.notdef 158 /.notdef 159 /.notdef 160 /space 161 /dieresistonos 162 /Alphatonos 170 /.notdef 173 /hyphen 175 /afii00208 176 /degree 180 /tonos 184 /Epsilontonos 185 /Etatonos 186 /Iotatonos 188 /Omicrontonos 190 /Upsilontonos 191 /Omegatonos 192 /iotadieresistonos 193 /Alpha 194 /Beta 195 /Gamma 196 /Delta 197 /Epsilon 198 /Zeta 199 /Eta 200 /Theta 201 /Iota 202 /Kappa 203 /Lambda 204 /Mu 205 /Nu 206 /Xi 207 /Omicron 208 /Pi 209 /Rho 210 /.notdef 211 /Sigma 212 /Tau 213 /Upsilon 214 /Phi 215 /Chi 216 /Psi 217 /Omega 218 /Iotadieresis 219 /Upsilondieresis 220 /alphatonos 221 /epsilontonos 222 /etatonos 223 /iotatonos 224 /upsilondieresistonos 225 /alpha 226 /beta 227 /gamma 228 /delta 229 /epsilon 230 /zeta 231 /eta 232 /theta 233 /iota 234 /kappa 235 /lambda 236 /mu 237 /nu 238 /xi 239 /omicron 240 /pi 241 /rho 242 /sigma1 243 /sigma 244 /tau 245 /upsilon 246 /phi 247 /chi 248 /psi 249 /omega 250 /iotadieresis 251 /upsilondieresis 252 /omicrontonos 253 /upsilontonos 254 /omegatonos 255 /.notdef ]"
            Case pdfEncoding.pdfEncTurkish
                ' This list is much shorter than the Greek one, because only the codes named here
                ' are remapped: Gbreve at 208 and dotlessi at 253, among others.
                aFONT(mvarFONTCount).MapTable = "[127 /.notdef 142 /.notdef 158 /.notdef 160 /space 173 /hyphen 176 /degree 208 /Gbreve 221 /Idotaccent 222 /Scedilla 240 /gbreve 253 /dotlessi 254 /scedilla ]"

            Case pdfEncoding.pdfEncBaltic
                ' The Baltic map ends with "255 /dotaccent]" with no space before the closing
                ' bracket. A reader of the array still separates the name from the bracket.
                aFONT(mvarFONTCount).MapTable = "[127 /.notdef 131 /.notdef 136 /.notdef 138 /.notdef 140 /.notdef 141 /dieresis 142 /caron 143 /cedilla 152 /.notdef 154 /.notdef 156 /.notdef 157 /macron 158 /ogonek 159 /.notdef 160 /space 161 /.notdef 165 /.notdef 168 /Oslash 170 /Rcommaaccent 173 /hyphen 175 /AE 176 /degree 184 /oslash 186 /rcommaaccent 191 /ae 192 /Aogonek 193 /Iogonek 194 /Amacron 195 /Cacute 198 /Eogonek 199 /Emacron 200 /Ccaron 202 /Zacute 203 /Edotaccent 204 /Gcommaaccent 205 /Kcommaaccent 206 /Imacron 207 /Lcommaaccent 208 /Scaron 209 /Nacute 210 /Ncommaaccent 212 /Omacron 216 /Uogonek 217 /Lslash 218 /Sacute 219 /Umacron 221 /Zdotaccent 222 /Zcaron 224 /aogonek 225 /iogonek 226 /amacron 227 /cacute 230 /eogonek 231 /emacron 232 /ccaron 234 /zacute 235 /edotaccent 236 /gcommaaccent 237 /kcommaaccent 238 /imacron 239 /lcommaaccent 240 /scaron 241 /nacute 242 /ncommaaccent 244 /omacron 248 /uogonek 249 /lslash 250 /sacute 251 /umacron 253 /zdotaccent 254 /zcaron 255 /dotaccent]"

            Case pdfEncoding.pdfEncCyrillic
                ' The Cyrillic letters use afii glyph names, which are standard PostScript glyph
                ' names. The run from 192 to 255 maps one code to one letter.
                aFONT(mvarFONTCount).MapTable = "[127 /.notdef 128 /afii10051 129 /afii10052 131 /afii10100 136 /Euro 138 /afii10058 140 /afii10059 141 /afii10061 142 /afii10060 143 /afii10145 144 /afii10099 152 /.notdef 154 /afii10106 156 /afii10107 157 /afii10109 158 /afii10108 159 /afii10193 160 /space 161 /afii10062 162 /afii10110 163 /afii10057 165 /afii10050 168 /afii10023 170 /afii10053 173 /hyphen 175 /afii10056 176 /degree 178 /afii10055 179 /afii10103 180 /afii10098 184 /afii10071 185 /afii61352 186 /afii10101 188 /afii10105 189 /afii10054 190 /afii10102 191 /afii10104 192 /afii10017 193 /afii10018 194 /afii10019 195 /afii10020 196 /afii10021 197 /afii10022 198 /afii10024 199 /afii10025 200 /afii10026 201 /afii10027 202 /afii10028 203 /afii10029 204 /afii10030 205 /afii10031 206 /afii10032 207 /afii10033 208 /afii10034 209 /afii10035 210 /afii10036 211 /afii10037 212 /afii10038 213 /afii10039 214 /afii10040 215 /afii10041 216 /afii10042 217 /afii10043 218 /afii10044 219 /afii10045 220 /afii10046 221 /afii10047 222 /afii10048 223 /afii10049 224 /afii10065 225 /afii10066 226 /afii10067 227 /afii10068 228 /afii10069 229 /afii10070 230 /afii10072 231 /afii10073 232 /afii10074 233 /afii10075 234 /afii10076 235 /afii10077 236 /afii10078 237 /afii10079 238 /afii10080 239 /afii10081 240 /afii10082 241 /afii10083 242 /afii10084 243 /afii10085 244 /afii10086 245 /afii10087 246 /afii10088 247 /afii10089 248 /afii10090 249 /afii10091 250 /afii10092 251 /afii10093 252 /afii10094 253 /afii10095 254 /afii10096 255 /afii10097 ]"

            Case pdfEncoding.pdfEncEastEurope
                ' The Central European map reassigns codes in the 128–159 range as well as the
                ' upper half, for example 140 to Sacute and 156 to sacute.
                aFONT(mvarFONTCount).MapTable = "[127 /.notdef 131 /.notdef 136 /.notdef 140 /Sacute 141 /Tcaron 143 /Zacute 152 /.notdef 156 /sacute 157 /tcaron 159 /zacute 160 /space 161 /caron 162 /breve 163 /Lslash 165 /Aogonek 170 /Scedilla 173 /hyphen 175 /Zdotaccent 176 /degree 178 /ogonek 179 /lslash 185 /aogonek 186 /scedilla 188 /Lcaron 189 /hungarumlaut 190 /lcaron 191 /zdotaccent 192 /Racute 195 /Abreve 197 /Lacute 198 /Cacute 200 /Ccaron 202 /Eogonek 204 /Ecaron 207 /Dcaron 208 /Dcroat 209 /Nacute 210 /Ncaron 213 /Ohungarumlaut 216 /Rcaron 217 /Uring 219 /Uhungarumlaut 222 /Tcommaaccent 224 /racute 227 /abreve 229 /lacute 230 /cacute 232 /ccaron 234 /eogonek 236 /ecaron 239 /dcaron 240 /dcroat 241 /nacute 242 /ncaron 245 /ohungarumlaut 248 /rcaron 249 /uring 251 /uhungarumlaut 254 /tcommaaccent 255 /dotaccent ]"
        End Select
    End Sub
    '-----------------------------------------------
    Private Sub zzFontArial(ByVal Style As pdfFontStyle)
        'o Prepei na dimiourgithei i grammatoseira Arial

        Dim i As Integer
        ' The same slot pattern as zzFontSymbol is used, so mvarFONTCount must already point at
        ' the target slot.
        i = mvarFONTCount
        ' Initialize is called before the fields below are set. Encoding is then read from the
        ' slot afterwards, so the helper is chosen by whatever Encoding value Initialize leaves
        ' there.
        aFONT(i).Initialize()
        aFONT(i).TrueTypeFont = False

        aFONT(i).BaseFont = "Arial"
        ' The Height and BaseLine values are set here, once, for every encoding. The helper called
        ' below only adds the encoding-specific data.
        aFONT(i).Height = 1221 'apo 1000
        aFONT(i).BaseLine = -221

        ' The helper is picked from the slot's Encoding, not from a parameter. Style is passed on
        ' unchanged and is not used in this method in any other way.
        Select Case aFONT(mvarFONTCount).Encoding

            Case pdfEncoding.pdfEncGreek
                ' Each helper is called after BaseFont, Height and BaseLine are set, and before
                ' FontAlias is stored. Any field a helper writes is set while the slot is
                ' otherwise complete.
                zzFontArial_Greek(Style)

            Case pdfEncoding.pdfEncTurkish
                zzFontArial_Turkish(Style)

            Case pdfEncoding.pdfEncBaltic
                zzFontArial_Baltic(Style)

            Case pdfEncoding.pdfEncCyrillic
                zzFontArial_Cyrillic(Style)


            Case pdfEncoding.pdfEncEastEurope
                zzFontArial_EastEurope(Style)

            ' Any encoding not named above, ANSI included, gets the ANSI width set. An unexpected
            ' Encoding value therefore still yields a filled slot instead of an empty one.
            Case Else
                zzFontArial_ANSI(Style)
        End Select


        'apothikefsi tou onomatos tis grammatoseiras
        aFONT(mvarFONTCount).FontAlias = UCase$(aFONT(mvarFONTCount).BaseFont)
    End Sub

End Class
