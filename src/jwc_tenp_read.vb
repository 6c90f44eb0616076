' Reads a line-oriented drawing template text file into JwcTempData. Jwc_Temp_Get clears the
' result, reads each line and routes it by its length and leading characters. Short lines set
' header state: layer group, layer, line color, type and width, character type, figure type, and a
' counter that each pl line increments. Get_Text, Get_Circle and Get_Sen copy that state into each
' record they append. Settings read before the first # line go into the default fields and later
' ones into the current fields, and each record takes the current value when it is set, else the
' default.
Option Strict Off
Option Explicit On
Public Class jwc_tenp_read
    ''' <summary>
    ''' Holds both the parsed header values and the running state the record readers consult. In a
    ''' Structure, Dim members are Public, so every field here can be reached through
    ''' JwcTempData.SudtHeader.
    ''' </summary>
    Structure Header
        Dim strZikuKaku As String 'ʥɽ
        ''' <summary>
        ''' The whole hn line split on single spaces, so index 0 holds the key itself.
        ''' </summary>
        Dim strHani() As String '   ϰ       0-1   0-2 
        '2» ϰϤߤ    Ǿ
        Dim strHp(,) As String
        Dim strZumenSize As String '   ~  Ͳֹ
        Dim strHs() As String
        ''' <summary>
        ''' The whole hcw line split on single spaces, so index 0 is the key and index n is the
        ''' value for preset character type n. strHch and strHcd use the same layout, and Get_Text
        ''' reads all three at that same index.
        ''' </summary>
        Dim strHcw() As String   'ʸڼݰ  »    hcw 50 32.5 10
        '\n \x \y 1 ʸ  \m  \x \y ʸ \m  \x \y ʸ a
        Dim strHch() As String 'ʸĹ  ɽ  (0-1)
        Dim strHcd() As String 'ʸ   (0-2)
        Dim strHp1() As String
        ''' <summary>
        ''' Filled by Split2.SplitWithoutEmpty rather than String.Split. Get_Text indexes it with
        ''' the same preset type number as the three arrays above.
        ''' </summary>
        Dim strHcc() As String
        ''' <summary>
        ''' Tokens of the most recent cn0 line, key included.
        ''' </summary>
        Dim cn0() As String
        Public strJwc_Temp_FileName As String
        '° ɶڥե  gi ~ f5 fil
        Public strDefFontName As String   'Ȥ cn' lc0 hp0
        Dim strFontName As String   'Ȥ cn" lc1
        Dim strDefMojiType As String   'Ȥ cn0 cn1 cna cnb
        Dim strMojiType As String  'Ȥ cn1
        Dim strDefGlay As String   'Ȥ lg0
        Dim strGlay As String   'Ȥ lg1
        Dim strDefLay As String   'Ȥ ly0
        Dim strLay As String   'Ȥ ly1
        Dim strDefLineColor As String   'Ȥ lc0
        Dim strLineColor As String   'Ȥ lc1
        Dim strDefLineType As String   'Ȥ lt0
        Dim strLineType As String   'Ȥ lt1
        Dim strDefLineWide As String   'Ȥ lw0
        Dim strLineWide As String   'Ȥ lw1
        ''' <summary>
        ''' Last character of a three-character cc line. Get_Text converts it to intKiten for every
        ''' text record.
        ''' </summary>
        Dim strMojiKiten As String   'Ȥ cc cc
        ''' <summary>
        ''' Text from the sixth character on of a cn0-length lc1 line, that is, any lc1 line longer
        ''' than three characters. Such a line leaves strLineColor unchanged.
        ''' </summary>
        Dim strSolidColor As String  'Ȥ lc1
        ''' <summary>
        ''' The digit of the last z1 to z5 line read, for example "3" after z3.
        ''' </summary>
        Dim strZukeiType As String '°
        ''' <summary>
        ''' Initialize sizes these four arrays with indices 0 to 15, matching the single hex-digit
        ''' layer codes the readers decode.
        ''' </summary>
        Dim strGlayName() As String '    ̾ lgn01
        Dim strLayName(,) As String 'θ   ̾ lyn0101
        Dim intGlayProtect() As Integer '    ̾ lgnp01001
        Dim intLayProtect(,) As Integer 'θ  ̾ lynp01010001
        ''' <summary>
        ''' Number of pl lines read so far. Every record stores the value it had when that record
        ''' was parsed.
        ''' </summary>
        Public intKyokusenNo As Long '¸Ŀ
        ''' <summary>
        ''' Must run before parsing, because the hp branch calls UBound and ReDim Preserve on strHp,
        ''' which need it already allocated with two dimensions.
        ''' </summary>
        Public Sub Initialize()
            ReDim strHp(2, 0)
            ReDim strGlayName(15)
            ReDim strLayName(15, 15)
            ReDim intGlayProtect(15)
            ReDim intLayProtect(15, 15)
        End Sub
    End Structure
    '---------------------------------------------
    '       Ƽϰۺɴؽ
    '
    '---------------------------------------------
    Structure JwcData
        Dim SudtHeader As Header
        Dim Sudtten() As P_Ten '   
        Dim SudtSen() As P_Sen '   
        Dim SudtEnko() As P_Enko  ' ߿   
        Dim SudtMoji() As P_Moji  ' ʸ  
        Dim SudtSolid() As P_Solid '   ٥
        ''' <summary>
        ''' Gives each of these arrays one element at index 0. The readers append with ReDim
        ''' Preserve to UBound + 1, so records from the file start at index 1 and element 0 stays
        ''' blank.
        ''' </summary>
        Public Sub Initialize_Array()
            ReDim Sudtten(0)
            ReDim SudtSen(0)
            ReDim SudtEnko(0)
            ReDim SudtMoji(0)
            ReDim SudtSolid(0)
        End Sub
    End Structure
    '---------------------------------------------
    '              ߿   
    '
    '---------------------------------------------
    Structure P_Enko
        Dim shtGLayer As Short  '㥰졼ꥻ  
        Dim shtLayer As Short  '졼ꥻ  

        Dim shtType As Short   'μ  0:
        Dim shtPenColor As Short '󥫥顼å ֹ

        Dim dblX1 As Double '濴X
        Dim dblY1 As Double '濴Y
        Dim dblHankei As Double
        Dim dblS_kaku As Double 'ȳϳѶ  
        Dim dblE_kaku As Double 'ȽüѶ   
        Dim dblHenpei As Double 'ؿλ
        Dim dblKatamuki As Double 'Ѿ

        Dim intLw As Integer
        Dim intZukeiZokusei As Integer  'μ  0:̤ 1:ʸڲ 2:ʲ 3:ǲ
        '(1000:° 0:̤ 1:ȿ»» 2: ڲϤʤ 3: 4: 9:)
        Dim intKyokusen As Integer  '̾̾       '  Ĺ

        ''' <summary>
        ''' Get_Circle sets 1 when the ci line held only center and radius, and 0 when it also
        ''' carried the angle, flattening and tilt values.
        ''' </summary>
        Dim bytZenenFlag As Byte
        '00:1.5 01:ȱۤʤ  02:ۤʤ  03:
        '04:ۤʤʤ
        '10:ۤʤ
        '14:ۤʤʤʤ
    End Structure
    '---------------------------------------------
    '      ʸ   
    '
    '---------------------------------------------
    Structure P_Moji '%  ʸ
        Dim shtGLayer As Short  '㥰졼ꥻ  
        Dim shtLayer As Short  '졼ꥻ  
        ''' <summary>
        ''' The current font name when set, else the default one.
        ''' </summary>
        Dim strFont As String  'ե"0"   "1"  
        ''' <summary>
        ''' After Get_Text this holds either a preset number from 1 to 10, or "0" when the sizes
        ''' came inline with the type.
        ''' </summary>
        Dim strType As String  'ʸ  ib5014   021034 1 2
        Dim dblWide As Double
        Dim dblHight As Double
        Dim dblKankaku As Double
        Dim shtColor As Short  'å
        Dim dblX1 As Double  ' X
        Dim dblY1 As Double  'Y(rity)
        ''' <summary>
        ''' Taken from the fourth and fifth tokens of the text line, counting the key as the first.
        ''' </summary>
        Dim dbl_LX As Double  'Ѵ뤷Rʬ  0.0
        Dim dbl_LY As Double  'Ѵ뤷Rʬ  0.0
        Dim strString As String  'ʸ
        Dim intZukeiZokusei As Integer  'μ  0:̤ 1:ʸڲ 2:ʲ 3:ǲ
        ''' <summary>
        ''' Holds the record key, such as ch or cz.
        ''' </summary>
        Dim strMojiZoukusei As String  'ʸ
        ''' <summary>
        ''' Converted from the last cc line; it is 0 when no cc line was read.
        ''' </summary>
        Dim intKiten As Integer  'ʸ   1.2.9
        Dim intKyokusen As Integer  '̾̾       '  Ĺ
    End Structure
    '---------------------------------------------
    '    
    '
    '---------------------------------------------
    Structure P_Sen
        Dim shtGLayer As Short '  ʹ 㥰졼ꥻ  
        Dim shtLayer As Short '  ʹ 졼ꥻ  
        Dim shtType As Short  '  μ  0:
        Dim shtPenColor As Short '  ʹ 󥫥顼å ֹ
        Dim dblX1 As Double '׻ X
        Dim dblY1 As Double '׻ Y
        Dim dblX2 As Double '׻ X
        Dim dblY2 As Double '׻ Y

        Dim intLw As Integer '  ʹ  
        Dim intZukeiZokusei As Integer  'μ  0:̤ 1:ʸڲ 2:ʲ 3:ǲ
        '(1000:° 0:̤ 1:ȿ»» 2: ڲϤʤ 3: 4: 9:)
        Dim intKyokusen As Integer  '̾̾       '  Ĺ
    End Structure
    '---------------------------------------------
    '        ȥ
    '
    '---------------------------------------------
    Structure P_Solid
        Dim shtGLayer As Short '  ʹ 㥰졼ꥻ  
        Dim shtLayer As Short '  ʹ 졼ꥻ  
        Dim dblX1 As Double '׻ X
        Dim dblY1 As Double '׻ Y
        Dim dblX2 As Double '׻ X
        Dim dblY2 As Double '׻ Y
        Dim dblX3 As Double '׻ X
        Dim dblY3 As Double '׻ Y
        Dim dblX4 As Double '׻ X
        Dim dblY4 As Double '׻ Y
        Dim intZukeiZokusei As Integer  'μ  0:̤ 1:ʸڲ 2:ʲ 3:ǲ
        Dim strMojiZoukusei As String  'ʸ
        Dim intKiten As Integer  'ʸ   1.2.9
        Dim intKyokusen As Integer  '̾̾       '  Ĺ
        Dim strSolidType As String '䥽ɥ 0.1.2.3
    End Structure
    '---------------------------------------------
    '        
    '
    '---------------------------------------------
    Structure P_Ten
        Dim shtGLayer As Short '㥰졼ꥻ  
        Dim shtLayer As Short '졼ꥻ  
        Dim shtPenColor As Short  '󥫥顼å ֹ
        Dim shtType As Short
        Dim dblX1 As Double  'X
        Dim dblY1 As Double  'Y
        Dim intLw As Integer
        Dim intZukeiZokusei As Integer
        Dim intKyokusen As Integer
    End Structure
    ''' <summary>
    ''' Result of the last Jwc_Temp_Get call. Each call starts from an empty result, so no header
    ''' value of an earlier file carries over.
    ''' </summary>
    Public JwcTempData As jwc_tenp_read.JwcData

    ''' <summary>
    ''' Returns True only when the whole file was read without an exception. On failure it shows the
    ''' message and returns False, and JwcTempData keeps any records appended before the failure.
    ''' </summary>
    Public Function Jwc_Temp_Get(ByVal strFileName As String) As Boolean
        Dim flgHope_Header As Boolean
        Dim flgMoji_Header As Boolean
        Dim flgPen As Boolean
        Dim blnStatus As Boolean
        ' A new JwcData drops every field from an earlier read. The two Initialize calls then
        ' allocate the arrays that the UBound and ReDim Preserve calls below depend on.
        JwcTempData = New JwcData
        JwcTempData.SudtHeader.Initialize()
        JwcTempData.Initialize_Array()

        Dim intFileNo As Integer
        intFileNo = FreeFile()
        Try
            ' LockWrite lets other processes read the file but not write to it while it is being
            ' read.
            FileOpen(intFileNo, strFileName, OpenMode.Input, OpenAccess.Read, OpenShare.LockWrite)
            Do While Not EOF(intFileNo)
                Dim strData As String
                strData = LineInput(intFileNo)
                Dim strDataType As String
                Select Case Len(strData)
                    Case 1
                        Select Case strData
                            Case "#"
                                ' From here on, the two-letter settings fill the current fields
                                ' instead of the defaults. Nothing clears this flag, so it holds
                                ' until the end of the file.
                                flgHope_Header = True
                                flgMoji_Header = False
                                flgPen = False
                        End Select
                    Case 2
                        strDataType = strData.Substring(0, 2)
                        Select Case strDataType
                            Case "hq"
                            Case "pl"
                                flgPen = True
                                ' Records parsed after the nth pl line store n as intKyokusen, and
                                ' records parsed before the first pl line store 0.
                                JwcTempData.SudtHeader.intKyokusenNo = JwcTempData.SudtHeader.intKyokusenNo + 1
                            Case "z1", "z2", "z3", "z4", "z5"
                                ' z3 stores "3". Get_Circle and Get_Sen convert this string with
                                ' CInt and no Val, so a z line must precede the first circle or
                                ' line record, or the read ends with False.
                                JwcTempData.SudtHeader.strZukeiType = strData.Substring(1, 1)
                        End Select
                    Case 3
                        strDataType = strData.Substring(0, 2)
                        'hqҤ¤Բ
                        Select Case strDataType
                            Case "lg"
                                If flgHope_Header Then
                                    ' For a three-character line the last character is the value.
                                    ' For example, ly5 sets layer "5", which the readers later
                                    ' decode as hex.
                                    JwcTempData.SudtHeader.strGlay = Right(strData, 1)
                                Else
                                    JwcTempData.SudtHeader.strDefGlay = Right(strData, 1)
                                End If
                            Case "ly"
                                If flgHope_Header Then
                                    JwcTempData.SudtHeader.strLay = Right(strData, 1)
                                Else
                                    JwcTempData.SudtHeader.strDefLay = Right(strData, 1)
                                End If
                            Case "lc"
                                If flgHope_Header Then
                                    ' Mid from the third character equals the last character here,
                                    ' because the line is exactly three characters long.
                                    JwcTempData.SudtHeader.strLineColor = Mid(strData, 3)
                                Else
                                    JwcTempData.SudtHeader.strDefLineColor = Mid(strData, 3)
                                End If
                            Case "lt"
                                If flgHope_Header Then
                                    JwcTempData.SudtHeader.strLineType = Right(strData, 1)
                                Else
                                    JwcTempData.SudtHeader.strDefLineType = Right(strData, 1)
                                End If
                            Case "lw"
                                If flgHope_Header Then
                                    JwcTempData.SudtHeader.strLineWide = Right(strData, 1)
                                Else
                                    JwcTempData.SudtHeader.strDefLineWide = Right(strData, 1)
                                End If
                            Case "cn"
                                If flgHope_Header Then
                                    JwcTempData.SudtHeader.strMojiType = Mid(strData, 3)
                                Else
                                    JwcTempData.SudtHeader.strDefMojiType = Mid(strData, 3)
                                End If
                            Case "cc"
                                ' cc keeps a single value, with no separate default and current
                                ' fields.
                                JwcTempData.SudtHeader.strMojiKiten = Right(strData, 1)
                            Case "ms"
                                flgMoji_Header = True
                        End Select
                    ' Lines of 4 or more characters are tested against three switches in turn. A
                    ' line can act in more than one of them. An empty line is skipped.
                    Case Is > 3
                        ' First of the three switches, keyed on the first three characters.
                        strDataType = strData.Substring(0, 3)
                        Select Case strDataType
                            Case "cn0"   'ʸ
                                If flgHope_Header Then
                                    ' Mid from the third character keeps the digit and everything
                                    ' after it. For example, "cn0 5 4 1 2" gives "0 5 4 1 2",
                                    ' which Get_Text splits into width 5, height 4, spacing 1 and
                                    ' color 2.
                                    JwcTempData.SudtHeader.strMojiType = Mid(strData, 3)
                                Else
                                    JwcTempData.SudtHeader.strDefMojiType = Mid(strData, 3)
                                End If
                                JwcTempData.SudtHeader.cn0 = strData.Split(" "c)

                            Case "cn1"
                                ' For example, "cn10" gives "10", which Get_Text treats as preset
                                ' type 10.
                                If flgHope_Header Then
                                    JwcTempData.SudtHeader.strMojiType = Mid(strData, 3)
                                Else
                                    JwcTempData.SudtHeader.strDefMojiType = Mid(strData, 3)
                                End If
                            Case "hzs"
                                ' Mid from the fifth character drops the key and the single
                                ' separator after it.
                                JwcTempData.SudtHeader.strZumenSize = Mid(strData, 5)
                            Case "hcw"
                                JwcTempData.SudtHeader.strHcw = strData.Split(" "c)

                            Case "hch"
                                JwcTempData.SudtHeader.strHch = strData.Split(" "c)

                            Case "hcd"
                                JwcTempData.SudtHeader.strHcd = strData.Split(" "c)
                            Case "hcc"
                                JwcTempData.SudtHeader.strHcc = Split2.SplitWithoutEmpty(strData, " ")
                            Case "fil"

                                ' Mid from the sixth character skips the key and the next two
                                ' characters.
                                JwcTempData.SudtHeader.strJwc_Temp_FileName = Mid(strData, 6)

                            Case "cn"""

                                ' The font name is everything after the three characters c, n and
                                ' the double quote.
                                If flgHope_Header Then
                                    JwcTempData.SudtHeader.strFontName = Mid(strData, 4)
                                Else
                                    JwcTempData.SudtHeader.strDefFontName = Mid(strData, 4)
                                End If
                            Case "lc1"
                                JwcTempData.SudtHeader.strSolidColor = Mid(strData, 6)

                        End Select
                        ' Second switch, keyed on the first two characters. It runs whatever the
                        ' first switch matched.
                        Select Case Left(strData, 2)
                            Case "hp" '趯
                                JwcTempData.SudtHeader.strHp1 = Split2.SplitWithoutEmpty(strData, " ")
                                ' Adds one column to the end of strHp and fills its three rows
                                ' from the first three tokens of the line. The line must therefore
                                ' have at least three tokens.
                                ReDim Preserve JwcTempData.SudtHeader.strHp(2, UBound(JwcTempData.SudtHeader.strHp, 2) + 1)
                                JwcTempData.SudtHeader.strHp(0, UBound(JwcTempData.SudtHeader.strHp, 2)) = JwcTempData.SudtHeader.strHp1(0)
                                JwcTempData.SudtHeader.strHp(1, UBound(JwcTempData.SudtHeader.strHp, 2)) = JwcTempData.SudtHeader.strHp1(1)
                                JwcTempData.SudtHeader.strHp(2, UBound(JwcTempData.SudtHeader.strHp, 2)) = JwcTempData.SudtHeader.strHp1(2)
                            Case "hn"
                                JwcTempData.SudtHeader.strHani = strData.Split(" "c)

                            Case "hk"
                                JwcTempData.SudtHeader.strZikuKaku = Mid(strData, 4)
                            Case "hs"
                                JwcTempData.SudtHeader.strHs = strData.Split(" "c)

                            Case "ch", "cv", "cs", "cr", "co", "cp", "ct", "ck", "cz", "c2"
                                'gsˤ鿷
                                Call Get_Text(strData)

                            Case "ci"
                                'gsˤ鿷
                                Call Get_Circle(strData)

                            Case "lg", "ly", "sl", "sc", "se", "so", "sg"

                            Case "BL"

                            Case Else
                        End Select

                        ' A leading space marks a coordinate line with no key, and only such lines
                        ' reach Get_Sen.
                        Select Case Left(strData, 1)
                            Case " " 'ϿޤޤϹ
                                Call Get_Sen(strData)
                        End Select
                End Select
            Loop
            ' FileClose with no arguments closes every file opened with FileOpen. The Finally
            ' block repeats it so the file is also closed when an exception is thrown.
            FileClose()
            blnStatus = True
        Catch ex As System.Exception
            MessageBox.Show(ex.Message)
        Finally
            FileClose()
        End Try
        Jwc_Temp_Get = blnStatus
    End Function

    '---------------------------------------------
    '      ʸ   
    '
    '---------------------------------------------
    Private Sub Get_Text(ByVal strBuff As String)
        'ע      Dȥ󥫥ʸ
        '// D: 蹽¤Τ
        ReDim Preserve JwcTempData.SudtMoji(UBound(JwcTempData.SudtMoji) + 1) ' : redimʸڵδ
        '// D: buf label, ҡ佪λ жڤ
        ' : split
        Dim tem() As String
        ' Splits on single spaces into at most six tokens, so the text in tem(5) keeps its own
        ' spaces. tem(0) is the record key, for example "ch".
        tem = Split(LTrim(strBuff), " ", 6)
        ' Layer codes are single hex digits, so "a" gives 10 and "f" gives 15. The current value
        ' wins when it is set, and the default is used otherwise.
        If JwcTempData.SudtHeader.strGlay = "" Then
            JwcTempData.SudtMoji(UBound(JwcTempData.SudtMoji)).shtGLayer = CShort(Val("&h" & JwcTempData.SudtHeader.strDefGlay))
        Else
            JwcTempData.SudtMoji(UBound(JwcTempData.SudtMoji)).shtGLayer = CShort(Val("&h" & JwcTempData.SudtHeader.strGlay))
        End If
        If JwcTempData.SudtHeader.strLay = "" Then
            JwcTempData.SudtMoji(UBound(JwcTempData.SudtMoji)).shtLayer = CShort(Val("&h" & JwcTempData.SudtHeader.strDefLay))
        Else
            JwcTempData.SudtMoji(UBound(JwcTempData.SudtMoji)).shtLayer = CShort(Val("&h" & JwcTempData.SudtHeader.strLay))
        End If
        If JwcTempData.SudtHeader.strFontName = "" Then
            JwcTempData.SudtMoji(UBound(JwcTempData.SudtMoji)).strFont = JwcTempData.SudtHeader.strDefFontName
        Else
            JwcTempData.SudtMoji(UBound(JwcTempData.SudtMoji)).strFont = JwcTempData.SudtHeader.strFontName
        End If
        'wшʸ  Ȥ
        If JwcTempData.SudtHeader.strMojiType = "" Then
            JwcTempData.SudtMoji(UBound(JwcTempData.SudtMoji)).strType = JwcTempData.SudtHeader.strDefMojiType  'ͭñ
        Else
            JwcTempData.SudtMoji(UBound(JwcTempData.SudtMoji)).strType = JwcTempData.SudtHeader.strMojiType
        End If

        ' A preset number from 1 to 10 pulls its sizes from the header tables. Any other value is
        ' read as inline sizes.
        Select Case JwcTempData.SudtMoji(UBound(JwcTempData.SudtMoji)).strType
            Case "1", "2", "3", "4", "5", "6", "7", "8", "9", "10"
                '»Ǥ
                JwcTempData.SudtMoji(UBound(JwcTempData.SudtMoji)).dblWide = Val(JwcTempData.SudtHeader.strHcw(CInt(Val(JwcTempData.SudtMoji(UBound(JwcTempData.SudtMoji)).strType))))
                JwcTempData.SudtMoji(UBound(JwcTempData.SudtMoji)).dblHight = Val(JwcTempData.SudtHeader.strHch(CInt(Val(JwcTempData.SudtMoji(UBound(JwcTempData.SudtMoji)).strType))))
                JwcTempData.SudtMoji(UBound(JwcTempData.SudtMoji)).dblKankaku = Val(JwcTempData.SudtHeader.strHcd(CInt(Val(JwcTempData.SudtMoji(UBound(JwcTempData.SudtMoji)).strType))))
                JwcTempData.SudtMoji(UBound(JwcTempData.SudtMoji)).shtColor = CShort(Val(JwcTempData.SudtHeader.strHcc(CInt(Val(JwcTempData.SudtMoji(UBound(JwcTempData.SudtMoji)).strType)))))
            Case Else
                '»Ǥ
                Dim p1() As String
                ' Splits on single spaces, so p1(0) is the type digit and p1(1) to p1(4) are
                ' width, height, spacing and color.
                p1 = Split(JwcTempData.SudtMoji(UBound(JwcTempData.SudtMoji)).strType, " ")
                ' A bare "0", or no type set at all, carries no sizes: the missing ones read as 0.
                ReDim Preserve p1(4)
                JwcTempData.SudtMoji(UBound(JwcTempData.SudtMoji)).dblWide = Val(p1(1))
                JwcTempData.SudtMoji(UBound(JwcTempData.SudtMoji)).dblHight = Val(p1(2))
                JwcTempData.SudtMoji(UBound(JwcTempData.SudtMoji)).dblKankaku = Val(p1(3))
                JwcTempData.SudtMoji(UBound(JwcTempData.SudtMoji)).shtColor = CShort(Val(p1(4)))
                JwcTempData.SudtMoji(UBound(JwcTempData.SudtMoji)).strType = "0"
        End Select

        JwcTempData.SudtMoji(UBound(JwcTempData.SudtMoji)).strMojiZoukusei = tem(0)
        'μ°
        JwcTempData.SudtMoji(UBound(JwcTempData.SudtMoji)).intZukeiZokusei = CInt(Val(JwcTempData.SudtHeader.strZukeiType))

        JwcTempData.SudtMoji(UBound(JwcTempData.SudtMoji)).intKyokusen = CInt(Val(JwcTempData.SudtHeader.intKyokusenNo))
        JwcTempData.SudtMoji(UBound(JwcTempData.SudtMoji)).intKiten = CInt(Val(JwcTempData.SudtHeader.strMojiKiten))
        ' Tokens 1 to 4 are numbers, and Val reads any non-numeric token as 0. The line needs at
        ' least six tokens, because tem(5) is read below.
        JwcTempData.SudtMoji(UBound(JwcTempData.SudtMoji)).dblX1 = Val(tem(1))
        JwcTempData.SudtMoji(UBound(JwcTempData.SudtMoji)).dblY1 = Val(tem(2))
        JwcTempData.SudtMoji(UBound(JwcTempData.SudtMoji)).dbl_LX = Val(tem(3))
        JwcTempData.SudtMoji(UBound(JwcTempData.SudtMoji)).dbl_LY = Val(tem(4))
        ' The first character of the sixth token is dropped, so for example "xAB" is stored as
        ' "AB".
        JwcTempData.SudtMoji(UBound(JwcTempData.SudtMoji)).strString = Mid(tem(5), 2)

    End Sub

    '---------------------------------------------
    '       ߿   
    '
    '---------------------------------------------
    Private Sub Get_Circle(ByVal strBuff As String)
        'ע      Dȥ󥫥ʸ
        '// D: 蹽¤Τ
        ReDim Preserve JwcTempData.SudtEnko(UBound(JwcTempData.SudtEnko) + 1) ' : redimʸڵδ
        '// D: buf label, ҡ佪λ жڤ
        ' : split
        Dim strTemp As String
        strTemp = LTrim(strBuff)
        Dim tem() As String
        ' Splits on each single space, so a double space creates an empty token and shifts every
        ' later field.
        tem = Split(strTemp, " ")
        ' Four tokens (key, X, Y and radius) make a full circle, for example "ci 0 0 5". Any
        ' longer line must have at least eight tokens, because tem(4) to tem(7) are then read.
        If UBound(tem) = 3 Then
            JwcTempData.SudtEnko(UBound(JwcTempData.SudtEnko)).bytZenenFlag = 1
        Else
            JwcTempData.SudtEnko(UBound(JwcTempData.SudtEnko)).bytZenenFlag = 0
        End If
        If JwcTempData.SudtHeader.strGlay = "" Then
            ' Layers are decoded as hex digits, the same way Get_Text does it.
            JwcTempData.SudtEnko(UBound(JwcTempData.SudtEnko)).shtGLayer = CShort(Val("&h" & JwcTempData.SudtHeader.strDefGlay))
        Else
            JwcTempData.SudtEnko(UBound(JwcTempData.SudtEnko)).shtGLayer = CShort(Val("&h" & JwcTempData.SudtHeader.strGlay))
        End If
        If JwcTempData.SudtHeader.strLay = "" Then
            JwcTempData.SudtEnko(UBound(JwcTempData.SudtEnko)).shtLayer = CShort(Val("&h" & JwcTempData.SudtHeader.strDefLay))
        Else
            JwcTempData.SudtEnko(UBound(JwcTempData.SudtEnko)).shtLayer = CShort(Val("&h" & JwcTempData.SudtHeader.strLay))
        End If
        If JwcTempData.SudtHeader.strLineType = "" Then
            JwcTempData.SudtEnko(UBound(JwcTempData.SudtEnko)).shtType = CShort(Val(JwcTempData.SudtHeader.strDefLineType))
        Else
            JwcTempData.SudtEnko(UBound(JwcTempData.SudtEnko)).shtType = CShort(Val(JwcTempData.SudtHeader.strLineType))
        End If
        If JwcTempData.SudtHeader.strLineColor = "" Then
            ' Line color and line type use Val without the hex prefix, so "12" gives 12.
            JwcTempData.SudtEnko(UBound(JwcTempData.SudtEnko)).shtPenColor = CShort(Val(JwcTempData.SudtHeader.strDefLineColor))
        Else
            JwcTempData.SudtEnko(UBound(JwcTempData.SudtEnko)).shtPenColor = CShort(Val(JwcTempData.SudtHeader.strLineColor))
        End If
        JwcTempData.SudtEnko(UBound(JwcTempData.SudtEnko)).dblX1 = Val(tem(1))
        JwcTempData.SudtEnko(UBound(JwcTempData.SudtEnko)).dblY1 = Val(tem(2))
        JwcTempData.SudtEnko(UBound(JwcTempData.SudtEnko)).dblHankei = Val(tem(3))
        If UBound(tem) > 3 Then
            ' For example, "ci 0 0 5 0 90 1 0" sets angles 0 and 90, flattening 1 and tilt 0.
            JwcTempData.SudtEnko(UBound(JwcTempData.SudtEnko)).dblS_kaku = Val(tem(4))
            JwcTempData.SudtEnko(UBound(JwcTempData.SudtEnko)).dblE_kaku = Val(tem(5))
            JwcTempData.SudtEnko(UBound(JwcTempData.SudtEnko)).dblHenpei = Val(tem(6))
            JwcTempData.SudtEnko(UBound(JwcTempData.SudtEnko)).dblKatamuki = Val(tem(7))
        End If

        If JwcTempData.SudtHeader.strLineWide = "" Then
            JwcTempData.SudtEnko(UBound(JwcTempData.SudtEnko)).intLw = CInt(Val(JwcTempData.SudtHeader.strDefLineWide))
        Else
            JwcTempData.SudtEnko(UBound(JwcTempData.SudtEnko)).intLw = CInt(Val(JwcTempData.SudtHeader.strLineWide))
        End If

        ' Converts the figure type string directly, so an empty strZukeiType throws here and
        ' Jwc_Temp_Get returns False.
        JwcTempData.SudtEnko(UBound(JwcTempData.SudtEnko)).intZukeiZokusei = CInt(JwcTempData.SudtHeader.strZukeiType)
        ' Copies the count of pl lines read so far.
        JwcTempData.SudtEnko(UBound(JwcTempData.SudtEnko)).intKyokusen = CInt(JwcTempData.SudtHeader.intKyokusenNo)

    End Sub
    '---------------------------------------------
    '      ʸ   
    '
    '---------------------------------------------
    Private Sub Get_Sen(ByVal strBuff As String)
        ReDim Preserve JwcTempData.SudtSen(UBound(JwcTempData.SudtSen) + 1)
        Dim tem() As String
        ' Split with no delimiter uses a space. After LTrim the four tokens are X1, Y1, X2 and Y2,
        ' so " 0 0 100 50" gives a line from (0,0) to (100,50).
        tem = Split(LTrim(strBuff))

        ' The current layer group is used when set, else the default, decoded as a hex digit.
        If JwcTempData.SudtHeader.strGlay = "" Then
            JwcTempData.SudtSen(UBound(JwcTempData.SudtSen)).shtGLayer = CShort(Val("&h" & JwcTempData.SudtHeader.strDefGlay))
        Else
            JwcTempData.SudtSen(UBound(JwcTempData.SudtSen)).shtGLayer = CShort(Val("&h" & JwcTempData.SudtHeader.strGlay))
        End If
        If JwcTempData.SudtHeader.strLay = "" Then
            JwcTempData.SudtSen(UBound(JwcTempData.SudtSen)).shtLayer = CShort(Val("&h" & JwcTempData.SudtHeader.strDefLay))
        Else
            JwcTempData.SudtSen(UBound(JwcTempData.SudtSen)).shtLayer = CShort(Val("&h" & JwcTempData.SudtHeader.strLay))
        End If
        If JwcTempData.SudtHeader.strLineType = "" Then
            JwcTempData.SudtSen(UBound(JwcTempData.SudtSen)).shtType = CShort(Val(JwcTempData.SudtHeader.strDefLineType))
        Else
            JwcTempData.SudtSen(UBound(JwcTempData.SudtSen)).shtType = CShort(Val(JwcTempData.SudtHeader.strLineType))
        End If
        If JwcTempData.SudtHeader.strLineColor = "" Then
            JwcTempData.SudtSen(UBound(JwcTempData.SudtSen)).shtPenColor = CShort(Val(JwcTempData.SudtHeader.strDefLineColor))
        Else
            JwcTempData.SudtSen(UBound(JwcTempData.SudtSen)).shtPenColor = CShort(Val(JwcTempData.SudtHeader.strLineColor))
        End If
        JwcTempData.SudtSen(UBound(JwcTempData.SudtSen)).dblX1 = Val(tem(0))
        JwcTempData.SudtSen(UBound(JwcTempData.SudtSen)).dblY1 = Val(tem(1))
        JwcTempData.SudtSen(UBound(JwcTempData.SudtSen)).dblX2 = Val(tem(2))
        JwcTempData.SudtSen(UBound(JwcTempData.SudtSen)).dblY2 = Val(tem(3))
        If JwcTempData.SudtHeader.strLineWide = "" Then
            JwcTempData.SudtSen(UBound(JwcTempData.SudtSen)).intLw = CInt(Val(JwcTempData.SudtHeader.strDefLineWide))
        Else
            JwcTempData.SudtSen(UBound(JwcTempData.SudtSen)).intLw = CInt(Val(JwcTempData.SudtHeader.strLineWide))
        End If
        ' This also needs a z line to have been read first, for the same reason as in Get_Circle.
        JwcTempData.SudtSen(UBound(JwcTempData.SudtSen)).intZukeiZokusei = CInt(JwcTempData.SudtHeader.strZukeiType)
        JwcTempData.SudtSen(UBound(JwcTempData.SudtSen)).intKyokusen = CInt(JwcTempData.SudtHeader.intKyokusenNo)
    End Sub

End Class
