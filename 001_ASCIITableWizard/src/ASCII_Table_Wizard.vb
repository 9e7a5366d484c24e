''' <summary>
''' Shows a reference table of character codes in a text box, with each character beside its decimal
''' and hexadecimal value in four side-by-side columns. Two option buttons choose the range: codes
''' 0–127 or the extended codes 128–255. ShowAsciiTable rebuilds the whole text from whichever
''' option is checked, and both the load handler and the option handlers call it. On load the
''' display is also switched to Consolas when FontExists confirms it is installed, because the
''' columns only line up in a fixed-width font.
''' </summary>
Public Class ASCII_Table_Wizard

    ''' <summary>
    ''' The table is filled before the font check, so it relies on one option already being checked
    ''' when the form loads; if neither is, the error box appears on startup.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Display ASCII table on form
        ShowAsciiTable()
        ' Try to put page into Consolas font
        If FontExists("Consolas") Then
            Dim myFont As Font
            ' A fixed-width font is needed so the padded columns and the "|" separators line up;
            ' if Consolas is missing, the text box keeps its existing font.
            myFont = New Font("Consolas", 10.25, FontStyle.Regular)
            txtDisplay.Font = myFont
        End If
    End Sub

    ' Test whether a font exists on the machine
    Function FontExists(ByVal FontName As String) As Boolean
        ' Works by letting the Font constructor resolve the name: when the family is not
        ' installed, GDI+ substitutes a default family, so the resulting Name no longer matches
        ' the request.
        Dim MyFont As Font, bTest As Boolean
        MyFont = New Font(FontName, 9, FontStyle.Regular)
        ' The comparison ignores case, so "consolas" still matches an installed "Consolas"; bTest
        ' is True only when the name was not replaced by a fallback.
        bTest = StrComp(FontName, MyFont.Name, CompareMethod.Text) = 0
        ' The probe font exists only for this test, so its GDI resources are released before the
        ' result is returned.
        MyFont.Dispose()
        FontExists = bTest
    End Function


    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Switching options raises CheckedChanged on both buttons, the one being cleared and the one
    ''' being set, so the table may be rebuilt twice; each call only replaces the text from the
    ''' current state.
    ''' </summary>
    Private Sub optASCII_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optASCII.CheckedChanged
        ShowAsciiTable()
    End Sub

    Private Sub optExtended_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optExtended.CheckedChanged
        ShowAsciiTable()
    End Sub

    ''' <summary>
    ''' Replaces txtDisplay.Text entirely rather than appending, so repeated calls never stack
    ''' tables.
    ''' </summary>
    Private Sub ShowAsciiTable()
        ' ASCII is tested first, so it wins if both options were somehow checked at once.
        If optASCII.Checked = True Then
            ' Each row holds four codes 32 apart, n, n+32, n+64 and n+96; for example the row for
            ' 1 shows 1, 33, 65 and 97 ($01, $21, $41, $61). Control codes 0–31 and 127 have no
            ' visible glyph, so they appear as bracketed names. The double quote is joined in with
            ' ControlChars.Quote because a literal quote mark would end the string.
            txtDisplay.Text = "Char  Dec Hex | Char  Dec Hex | Char  Dec Hex | Char  Dec Hex" & vbCrLf & _
                              "-------------------------------------------------------------" & vbCrLf & _
                              "(nul)   0 $00 |(space) 32 $20 |   @    64 $40 |   `    96 $60" & vbCrLf & _
                              "(soh)   1 $01 |   !    33 $21 |   A    65 $41 |   a    97 $61" & vbCrLf & _
                              "(stx)   2 $02 |   " & ControlChars.Quote & "    34 $22 |   B    66 $42 |   b    98 $62" & vbCrLf & _
                              "(etx)   3 $03 |   #    35 $23 |   C    67 $43 |   c    99 $63" & vbCrLf & _
                              "(eot)   4 $04 |   $    36 $24 |   D    68 $44 |   d   100 $64" & vbCrLf & _
                              "(enq)   5 $05 |   %    37 $25 |   E    69 $45 |   e   101 $65" & vbCrLf & _
                              "(ack)   6 $06 |   &    38 $26 |   F    70 $46 |   f   102 $66" & vbCrLf & _
                              "(bel)   7 $07 |   '    39 $27 |   G    71 $47 |   g   103 $67" & vbCrLf & _
                              "(bs)    8 $08 |   (    40 $28 |   H    72 $48 |   h   104 $68" & vbCrLf & _
                              "(tab)   9 $09 |   )    41 $29 |   I    73 $49 |   i   105 $69" & vbCrLf & _
                              "(lf)   10 $0A |   *    42 $2A |   J    74 $4A |   j   106 $6A" & vbCrLf & _
                              "(vf)   11 $0B |   +    43 $2B |   K    75 $4B |   k   107 $6B" & vbCrLf & _
                              "(np)   12 $0C |   ,    44 $2C |   L    76 $4C |   l   108 $6C" & vbCrLf & _
                              "(cr)   13 $0D |   -    45 $2D |   M    77 $4D |   m   109 $6D" & vbCrLf & _
                              "(so)   14 $0E |   .    46 $2E |   N    78 $4E |   n   110 $6E" & vbCrLf & _
                              "(si)   15 $0F |   /    47 $2F |   O    79 $4F |   o   111 $6F" & vbCrLf & _
                              "(dle)  16 $10 |   0    48 $30 |   P    80 $50 |   p   112 $70" & vbCrLf & _
                              "(dc1)  17 $11 |   1    49 $31 |   Q    81 $51 |   q   113 $71" & vbCrLf & _
                              "(dc2)  18 $12 |   2    50 $32 |   R    82 $52 |   r   114 $72" & vbCrLf & _
                              "(dc3)  19 $13 |   3    51 $33 |   S    83 $53 |   s   115 $73" & vbCrLf & _
                              "(dc4)  20 $14 |   4    52 $34 |   T    84 $54 |   t   116 $74" & vbCrLf & _
                              "(nak)  21 $15 |   5    53 $35 |   U    85 $55 |   u   117 $75" & vbCrLf & _
                              "(syn)  22 $16 |   6    54 $36 |   V    86 $56 |   v   118 $76" & vbCrLf & _
                              "(etb)  23 $17 |   7    55 $37 |   W    87 $57 |   w   119 $77" & vbCrLf & _
                              "(can)  24 $18 |   8    56 $38 |   X    88 $58 |   x   120 $78" & vbCrLf & _
                              "(em)   25 $19 |   9    57 $39 |   Y    89 $59 |   y   121 $79" & vbCrLf & _
                              "(sub)  26 $1A |   :    58 $3A |   Z    90 $5A |   z   122 $7A" & vbCrLf & _
                              "(esc)  27 $1B |   ;    59 $3B |   [    91 $5B |   {   123 $7B" & vbCrLf & _
                              "(fs)   28 $1C |   <    60 $3C |   \    92 $5C |   |   124 $7C" & vbCrLf & _
                              "(gs)   29 $1D |   =    61 $3D |   ]    93 $5D |   }   125 $7D" & vbCrLf & _
                              "(rs)   30 $1E |   >    62 $3E |   ^    94 $5E |   ~   126 $7E" & vbCrLf & _
                              "(us)   31 $1F |   ?    63 $3F |   _    95 $5F |(del)  127 $7F"
        ElseIf optExtended.Checked = True Then
            ' Same four-column layout for the upper half: row k lists 128+k, 160+k, 192+k and
            ' 224+k, so the first row is 128, 160, 192, 224. The glyphs come from the literals in
            ' the source, and some cells are left blank.
            txtDisplay.Text = "Char  Dec Hex | Char  Dec Hex | Char  Dec Hex | Char  Dec Hex" & vbCrLf & _
                              "-------------------------------------------------------------" & vbCrLf & _
                              "  €   128 $80 |       160 $A0 |   À   192 $C0 |   à   224 $E0" & vbCrLf & _
                              "      129 $81 |   ¡   161 $A1 |   Á   193 $C1 |   á   225 $E1" & vbCrLf & _
                              "  ‚   130 $82 |   ¢   162 $A2 |   Â   194 $C2 |   â   226 $E2" & vbCrLf & _
                              "  ƒ   131 $83 |   £   163 $A3 |   Ã   195 $C3 |   ã   227 $E3" & vbCrLf & _
                              "  „   132 $84 |   ¤   164 $A4 |   Ä   196 $C4 |   ä   228 $E4" & vbCrLf & _
                              "  …   133 $85 |   ¥   165 $A5 |   Å   197 $C5 |   å   229 $E5" & vbCrLf & _
                              "  †   134 $86 |   ¦   166 $A6 |   Æ   198 $C6 |   æ   230 $E6" & vbCrLf & _
                              "  ‡   135 $87 |   §   167 $A7 |   Ç   199 $C7 |   ç   231 $E7" & vbCrLf & _
                              "  ˆ   136 $88 |   ¨   168 $A8 |   È   200 $C8 |   è   232 $E8" & vbCrLf & _
                              "  ‰   137 $89 |   ©   169 $A9 |   É   201 $C9 |   é   233 $E9" & vbCrLf & _
                              "  Š   138 $8A |   ª   170 $AA |   Ê   202 $CA |   ê   234 $EA" & vbCrLf & _
                              "  ‹   139 $8B |   «   171 $AB |   Ë   203 $CB |   ë   235 $EB" & vbCrLf & _
                              "  Œ   140 $8C |   ¬   172 $AC |   Ì   204 $CC |   ì   236 $EC" & vbCrLf & _
                              "      141 $8D |   ­   173 $AD |   Í   205 $CD |   í   237 $ED" & vbCrLf & _
                              "  Ž   142 $8E |   ®   174 $AE |   Î   206 $CE |   î   238 $EE" & vbCrLf & _
                              "      143 $8F |   ¯   175 $AF |   Ï   207 $CF |   ï   239 $EF" & vbCrLf & _
                              "      144 $90 |   °   176 $B0 |   Ð   208 $D0 |   ð   240 $F0" & vbCrLf & _
                              "  ‘   145 $91 |   ±   177 $B1 |   Ñ   209 $D1 |   ñ   241 $F1" & vbCrLf & _
                              "  ’   146 $92 |   ²   178 $B2 |   Ò   210 $D2 |   ò   242 $F2" & vbCrLf & _
                              "  " & Chr(147) & "   147 $93 |   ³   179 $B3 |   Ó   211 $D3 |   ó   243 $F3" & vbCrLf & _
                              "  " & Chr(148) & "   148 $94 |   ´   180 $B4 |   Ô   212 $D4 |   ô   244 $F4" & vbCrLf & _
                              "  •   149 $95 |   µ   181 $B5 |   Õ   213 $D5 |   õ   245 $F5" & vbCrLf & _
                              "  –   150 $96 |   ¶   182 $B6 |   Ö   214 $D6 |   ö   246 $F6" & vbCrLf & _
                              "  —   151 $97 |   ·   183 $B7 |   ×   215 $D7 |   ÷   247 $F7" & vbCrLf & _
                              "  ˜   152 $98 |   ¸   184 $B8 |   Ø   216 $D8 |   ø   248 $F8" & vbCrLf & _
                              "  ™   153 $99 |   ¹   185 $B9 |   Ù   217 $D9 |   ù   249 $F9" & vbCrLf & _
                              "  š   154 $9A |   º   186 $BA |   Ú   218 $DA |   ú   250 $FA" & vbCrLf & _
                              "  ›   155 $9B |   »   187 $BB |   Û   219 $DB |   û   251 $FB" & vbCrLf & _
                              "  œ   156 $9C |   ¼   188 $BC |   Ü   220 $DC |   ü   252 $FC" & vbCrLf & _
                              "      157 $9D |   ½   189 $BD |   Ý   221 $DD |   ý   253 $FD" & vbCrLf & _
                              "  ž   158 $9E |   ¾   190 $BE |   Þ   222 $DE |   þ   254 $FE" & vbCrLf & _
                              "  Ÿ   159 $9F |   ¿   191 $BF |   ß   223 $DF |   ÿ   255 $FF"
        Else
            ' Reached only when neither option is checked; the text box then keeps whatever table
            ' it showed before.
            MsgBox("Internal Error: ShowAsciiTable() none selected")
        End If
    End Sub

End Class
