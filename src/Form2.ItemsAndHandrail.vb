' Writes drawing commands into the shared strWriteBuff for two kinds of wall fixture, both placed
' relative to the ZahyouX/ZahyouY point lists. MakeKanki places one symbol at the first point.
' Choices 0 and 1 are built-in circle-and-crosshair symbols; any other choice is a shape loaded
' from a template file by MakeItem. GetFileName appends the names of the wall_item template files
' to ComboBox13 and sets blnAddItemMode, which later decides the folder MakeItem reads from.
' MakeHandrail draws two parallel pipe lines between the first and last points, with end arcs and
' end brackets, then places a bracket shape at every X held in Buraket_Coordinates once Allocation
' has been called.
Option Explicit On
Imports System.Text
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' X positions read by MakeHandrail's last loop, one braket_h.TXT placement per entry.
    ''' MakeHandrail reads it only after calling Allocation, so its entries must be ready by then.
    ''' </summary>
    Private Buraket_Coordinates As New System.Collections.ArrayList  ' ﾌﾞﾗｹｯﾄｽﾙｰに収納しているデータ

    ''' <summary>
    ''' Inset from each handrail end to where the bracket row starts. MakeHandrail uses Hanare1 when
    ''' an end has neither handrail nor wall, Hanare2 for a handrail-only end, and Hanare3 for a
    ''' wall-only end.
    ''' </summary>
    Dim dblBraketHanare1 As Double
    Dim dblBraketHanare2 As Double
    Dim dblBraketHanare3 As Double
    ''' <summary>
    ''' True only after GetFileName found at least one file; from then on MakeItem prefixes
    ''' wall_item\ to every template path.
    ''' </summary>
    Private blnAddItemMode As Boolean   'フラグ

    Private Sub MakeKanki()
        Dim dblKankisenX As Double
        Dim dblKankisenY As Double

        dblKankisenX = ZahyouX(0)
        ' Val returns 0 for blank or non-numeric text, so an empty TextBox10 puts the symbol
        ' exactly on the first point.
        dblKankisenY = ZahyouY(0) + Val(TextBox10.Text)

        If ComboBox18.SelectedIndex <> -1 Then
            ' The layer index is written in lowercase hex; for example, index 10 gives "A", then
            ' "a", then the command "lya".
            strWriteBuff.Append("ly" & StrConv(Hex(ComboBox18.SelectedIndex), vbLowerCase, 0) & vbCrLf)
        End If
        strWriteBuff.Append("lc" & ComboBox3.SelectedIndex + 1 & vbCrLf)
        strWriteBuff.Append("lt1" & vbCrLf)
        ' After a successful scan, blnAddItemMode is True. From then on MakeItem reads every item
        ' type, including the fixed ones, from the wall_item folder. Form2_Load has scanned
        ' already, so only a scan that found nothing is tried again.
        If blnAddItemMode = False Then GetFileName() ' 20090621

        ' Indexes 0 and 1 are drawn here. Every other index, including the names GetFileName
        ' appended, goes through MakeItem.
        Select Case ComboBox13.SelectedIndex
            Case 0 'ｽﾄｯﾊﾟｰNO2
                ' Draws an outer solid circle of radius 67.5, then an inner circle in line type 3,
                ' then a line-type-5 cross reaching 90 either side (X-90 to X+90). The two
                ' built-in cases differ only in the inner radius, 37 against 50.
                strWriteBuff.Append("ci " & dblKankisenX & " " & dblKankisenY & " 67.5" & vbCrLf)
                strWriteBuff.Append("lt3" & vbCrLf)
                strWriteBuff.Append("ci " & dblKankisenX & " " & dblKankisenY & " 37" & vbCrLf)
                strWriteBuff.Append("lt5" & vbCrLf)
                strWriteBuff.Append(dblKankisenX - 90 & " " & dblKankisenY & " " & dblKankisenX + 90 & " " & dblKankisenY & vbCrLf)
                strWriteBuff.Append(dblKankisenX & " " & dblKankisenY - 90 & " " & dblKankisenX & " " & dblKankisenY + 90 & vbCrLf)
            Case 1 'ｽﾄｯﾊﾟｰNO4
                strWriteBuff.Append("ci " & dblKankisenX & " " & dblKankisenY & " 67.5" & vbCrLf)
                strWriteBuff.Append("lt3" & vbCrLf)
                strWriteBuff.Append("ci " & dblKankisenX & " " & dblKankisenY & " 50" & vbCrLf)
                strWriteBuff.Append("lt5" & vbCrLf)
                strWriteBuff.Append(dblKankisenX - 90 & " " & dblKankisenY & " " & dblKankisenX + 90 & " " & dblKankisenY & vbCrLf)
                strWriteBuff.Append(dblKankisenX & " " & dblKankisenY - 90 & " " & dblKankisenX & " " & dblKankisenY + 90 & vbCrLf)
            Case Else 'その他
                MakeItem(ComboBox13.SelectedIndex, dblKankisenX, dblKankisenY)    '20090620
        End Select

    End Sub

    '20090621ｱｲﾃﾑ飲込み用

    Private Sub GetFileName()   ' 20090621
        Dim lngCnt As Long
        Dim strFiles() As String

        ' If GetFiles throws, for example because the wall_item folder is absent, the error is
        ' shown and the flag stays False, so the next MakeKanki call scans again.
        Try
            ' ﾌｧｲﾙ一覧を配列に取得する
            strFiles = System.IO.Directory.GetFiles(FM2.strFoldName & "wall_item", "*.TXT", System.IO.SearchOption.AllDirectories)
        Catch ex As SystemException
            MessageBox.Show(ex.Message, Me.Text)
            Exit Sub
        End Try

        ' ファイルが無かった場合を想定
        If strFiles.Length = 0 Then
            ' With no files found, nothing is added and the flag stays False.
            MsgBox("オリジナルデータファイルがありません。", MsgBoxStyle.Information, FM2.strAplicationName)
            GoTo GetFileName_Exit
        End If

        ' 不要文字カット
        For lngCnt = 0 To strFiles.Length - 1
            ' Subfolder paths are dropped; for example "...\wall_item\sub\Lamp.txt" becomes
            ' "Lamp.txt" and then "LAMP". Uppercasing first lets the replace catch any casing of
            ' the extension, and every ".TXT" in the name is removed, not only the last.
            strFiles(lngCnt) = System.IO.Path.GetFileName(strFiles(lngCnt))
            strFiles(lngCnt) = Replace(StrConv(strFiles(lngCnt), vbUpperCase), ".TXT", "")
        Next
        ' ComboBoxにデータをセット
        ComboBox13.Items.AddRange(strFiles)
        ' フラグをON
        blnAddItemMode = True

' Reached only from the empty-folder case, skipping the AddRange and the flag.
GetFileName_Exit:

    End Sub

    ''' <summary>
    ''' Loads one template file for item type intType and places it at (dblX, dblY) through
    ''' Element_Data_Set. Types 2 to 8 map to fixed file names; any other type uses the ComboBox13
    ''' text.
    ''' </summary>
    Private Sub MakeItem(ByVal intType As Integer, ByVal dblX As Double, ByVal dblY As Double)    '20090620
        Dim clsJwcDataRed As jwc_tenp_read  ' 図形データ読込クラス
        Dim strFileName As String
        Dim intMode As Integer
        Dim strFolderName As String

        clsJwcDataRed = New jwc_tenp_read   '図形読込クラスのインスタンスを作成

        strFileName = ""

        Select Case intType
            Case 2  'ｻｰｱｰﾂ
                strFileName = "saatsu.TXT"
                intMode = 0
            Case 3  'ｶﾝｷｾﾝ
                strFileName = "kankisen.TXT"
                ' ComboBox14's index plus one, so the first entry gives mode 1; all other item
                ' types pass mode 0.
                intMode = ComboBox14.SelectedIndex + 1
            Case 4  'PAｾﾝｻｰ
                strFileName = "ac.TXT"
                intMode = ComboBox14.SelectedIndex + 1
            Case 5  'ﾓｼﾞｭﾗｰｼﾞｬｯｸ
                strFileName = "モジュラージャック.TXT"
                intMode = 0
            Case 6  '2ＰＣｺﾝｾﾝﾄ
                strFileName = "concent2p.TXT"
                intMode = 0
            Case 7  'ｽｨｯﾁ
                strFileName = "switch.TXT"
                intMode = 0
            Case 8  'ＴＶ-1端子
                strFileName = "tv-1P.TXT"
                intMode = 0
            Case Else   ' 20090621
                ' Adds back the extension GetFileName stripped, so a listed name like "LAMP" is
                ' read as "LAMP.TXT".
                strFileName = ComboBox13.SelectedItem + ".TXT"
                intMode = 0
        End Select

        ' Once a scan has succeeded, fixed file names are also read from wall_item, so those files
        ' must exist there as well.
        If blnAddItemMode = True Then
            strFolderName = "wall_item\"
        Else
            strFolderName = ""
        End If

        ' On a failed read the form closes, and Exit Sub keeps Element_Data_Set from running on
        ' unread data.
        If clsJwcDataRed.Jwc_Temp_Get(FM2.strFoldName & strFolderName & strFileName) = False Then
            MsgBox("正常に【 " & strFileName & " 】が読込出来ません。" & vbCrLf & vbCrLf & _
            "このまま続けることができません。", MsgBoxStyle.Critical, Me.Text)
            Me.Close()
            Exit Sub
        End If
        ' Here the mode is the seventh argument, while MakeBraket and MakeHandrail pass theirs as
        ' the eighth.
        Element_Data_Set(clsJwcDataRed, dblX, dblY, 0, 0, 0, intMode, 0)
    End Sub

    ''' <summary>
    ''' Draws the handrail between the first and last points at height TextBox13. End offsets depend
    ''' on the handrail and wall checkboxes for each end, then end arcs, end brackets and the row of
    ''' intermediate brackets are added.
    ''' </summary>
    Private Sub MakeHandrail()
        Dim dblClearMode1 As Double
        Dim dblClearMode2 As Double
        Dim clsJwcDataRed As jwc_tenp_read
        Dim intLoopCount As Integer
        Dim intHandrailType As Integer
        Dim strLHandrailFlg As String
        Dim strLKabeFlg As String
        Dim strRHandrailFlg As String
        Dim strRKabeFlg As String
        Dim dblUe1 As Double
        Dim dblUe2 As Double
        Dim dblUeX As Double
        Dim dblUeY As Double
        Dim dblShitaX As Double
        Dim dblShitaUeY As Double
        Dim dblShitaShitaY As Double            '20090528
        Dim dblLShitaUeY As Double
        Dim dblLBraketY As Double
        Dim dblLBraketX1 As Double
        Dim dblShitaMaeX As Double
        Dim dblUeMaeX As Double
        Dim dblRBraketX1 As Double
        Dim dblRBraketY As Double
        Dim dblShitaAtoX As Double
        Dim dblUeAtoX As Double

        clsJwcDataRed = New jwc_tenp_read

        intHandrailType = ComboBox4.SelectedIndex + 1
        ' A Boolean assigned to a String becomes "True" or "False", which builds Select Case keys
        ' such as "True!False".
        strLHandrailFlg = CheckBox9.Checked
        strLKabeFlg = CheckBox12.Checked
        strRHandrailFlg = CheckBox10.Checked
        strRKabeFlg = CheckBox13.Checked
        ' Both ends of the lower pipe share one Y, and the upper pipe sits 32 below it; for
        ' example, ZahyouY(0)=0 with TextBox13=800 gives 800 and 768.
        dblShitaUeY = ZahyouY(0) + Val(TextBox13.Text)      '20090528ここから
        dblShitaShitaY = ZahyouY(0) + Val(TextBox13.Text)
        dblUe1 = ZahyouY(0) + Val(TextBox13.Text) - 32      '20090528ここまで
        dblUe2 = ZahyouY(0) + Val(TextBox13.Text) - 32
        dblUeX = ZahyouX(0)
        dblUeY = ZahyouY(0) + Val(TextBox13.Text)
        dblShitaX = ZahyouX(ZahyouX.Count - 1)
        ' Uses the last point's Y, and feeds only the right-hand MakeBraket call.
        dblLShitaUeY = ZahyouY(ZahyouX.Count - 1) + Val(TextBox13.Text)
        If ComboBox19.SelectedIndex <> -1 Then
            strWriteBuff.Append("ly" & StrConv(Hex(ComboBox19.SelectedIndex), vbLowerCase, 0) & vbCrLf)
        End If
        '前
        Select Case strLHandrailFlg & "!" & strLKabeFlg
            Case "True!False"
                dblShitaMaeX = ZahyouX(0) + 55
                dblUeMaeX = ZahyouX(0) + 62.3
            Case "False!True"
                dblShitaMaeX = ZahyouX(0) - 55
                dblUeMaeX = ZahyouX(0) - 63
                dblLBraketX1 = ZahyouX(0) - 55
                ' The arc centre is 17 below the lower pipe and the ci command uses radius 17, so
                ' the arc touches the pipe line.
                dblLBraketY = ZahyouY(0) + Val(TextBox13.Text) - 17
            Case "False!False"
                ' With neither a handrail nor a wall, CheckBox14 picks 55/63 with no arc;
                ' unchecked, it picks 47/39 with an arc at 47.
                If CheckBox14.Checked = True Then
                    dblShitaMaeX = ZahyouX(0) + 55
                    dblUeMaeX = ZahyouX(0) + 63
                Else
                    dblShitaMaeX = ZahyouX(0) + 47
                    dblUeMaeX = ZahyouX(0) + 39
                    dblLBraketX1 = ZahyouX(0) + 47
                    dblLBraketY = ZahyouY(0) + Val(TextBox13.Text) - 17
                End If
        End Select
        '後
        Select Case strRHandrailFlg & "!" & strRKabeFlg
            Case "True!False"
                dblShitaAtoX = ZahyouX(ZahyouX.Count - 1) - 55
                dblUeAtoX = ZahyouX(ZahyouX.Count - 1) - 62.3
            Case "False!True"
                dblShitaAtoX = ZahyouX(ZahyouX.Count - 1) + 55
                dblUeAtoX = ZahyouX(ZahyouX.Count - 1) + 63
                dblRBraketX1 = ZahyouX(ZahyouX.Count - 1) + 55
                ' The Y comes from the first point, not the last.
                dblRBraketY = ZahyouY(0) + Val(TextBox13.Text) - 17
            Case "False!False"
                If CheckBox15.Checked = True Then
                    dblShitaAtoX = ZahyouX(ZahyouX.Count - 1) - 55
                    dblUeAtoX = ZahyouX(ZahyouX.Count - 1) - 63
                Else
                    dblShitaAtoX = ZahyouX(ZahyouX.Count - 1) - 47
                    dblUeAtoX = ZahyouX(ZahyouX.Count - 1) - 39
                    dblRBraketX1 = ZahyouX(ZahyouX.Count - 1) - 47
                    dblRBraketY = ZahyouY(0) + Val(TextBox13.Text) - 17
                End If
        End Select

        strWriteBuff.Append("lt1" & vbCrLf)
        ' 手摺ﾊﾟｲﾌﾟ描画
        strWriteBuff.Append("lc" & ComboBox4.SelectedIndex + 1 & vbCrLf)
        ' Lower pipe, drawn after line type 1 and the ComboBox4 colour are set.
        strWriteBuff.Append(dblShitaMaeX & " " & dblShitaUeY & " " & _
        dblShitaAtoX & " " & dblShitaShitaY & vbCrLf)
        strWriteBuff.Append(dblUeMaeX & " " & dblUe1 & " " & _
        dblUeAtoX & " " & dblUe2 & vbCrLf)

        '前
        Select Case strLHandrailFlg & "!" & strLKabeFlg
            Case "True!False"
            Case "False!True"   ' 20090528
                strWriteBuff.Append("ci " & dblLBraketX1 & " " & dblLBraketY & " 17 22.5 174.427513064147 1 67.5" & vbCrLf)
                '2009/04/19 wall_itemに置き換え可
                'wall\braket.TXT 174.427513064147, 22.5 , 67.5
            Case "False!False"
                If CheckBox14.Checked = True Then     '20090403    '20090409
                Else
                    strWriteBuff.Append("ci " & dblLBraketX1 & " " & dblLBraketY & " 17 0 151.927513064147 1 90" & vbCrLf)  '20090528
                    '2009/04/19 wall_itemに置き換え可
                    'wall\braket.TXT 151.927513064147, 0.0 , 90  '20090130
                End If
        End Select
        '後
        Select Case strRHandrailFlg & "!" & strRKabeFlg
            Case "True!False"
            Case "False!True"   ' 20090528
                strWriteBuff.Append("ci " & dblRBraketX1 & " " & dblRBraketY & " 17 241.822486935853 33.75 1 56.25" & vbCrLf)
                '2009/04/19 wall_itemに置き換え可
                'wall\braket.TXT 241.822486935853, 33.75 , 56.25
            Case "False!False"
                If CheckBox15.Checked = True Then
                Else
                    strWriteBuff.Append("ci " & dblRBraketX1 & " " & dblRBraketY & " 17 253.072486935853 45 1 45" & vbCrLf)
                    '2009/04/19
                    'wall\braket.TXT 253.072486935853, 45.0 , 45 ,1
                End If
        End Select

        ' ブラケットの描く(部分付き)
        If CheckBox9.Checked = True Then
            ' End brackets use the ComboBox10 colour, and MakeBraket also takes its mode from it.
            strWriteBuff.Append("lc" & ComboBox10.SelectedIndex + 1 & vbCrLf)
            Call MakeBraket("L", dblUeX, dblUeY)
        End If

        If CheckBox10.Checked = True Then
            strWriteBuff.Append("lc" & ComboBox10.SelectedIndex + 1 & vbCrLf)
            Call MakeBraket("R", dblShitaX, dblLShitaUeY)
        End If

        ' Chooses the inset for each end from the same flag combinations used for the pipe
        ' offsets.
        Select Case strLHandrailFlg & "!" & strLKabeFlg ' 20090415
            Case "True!False"
                dblClearMode1 = dblBraketHanare2
            Case "False!True"
                dblClearMode1 = dblBraketHanare3
            Case "False!False"
                dblClearMode1 = dblBraketHanare1
        End Select

        Select Case strRHandrailFlg & "!" & strRKabeFlg ' 20090415
            Case "True!False"
                dblClearMode2 = dblBraketHanare2
            Case "False!True"
                dblClearMode2 = dblBraketHanare3
            Case "False!False"
                dblClearMode2 = dblBraketHanare1
        End Select

        ' For example, with ends at 1000 and 4000 and an inset of 100, the bracket range is 1100
        ' to 3900.
        dblClearMode1 += ZahyouX(0)
        dblClearMode2 = ZahyouX(ZahyouX.Count - 1) - dblClearMode2

        ' ブラケット間のパイプを描く
        Call Allocation(dblClearMode1, dblUeY, dblClearMode2, dblUeY)

        ' The template is read once and then reused for every placement; a failed read closes the
        ' form.
        If clsJwcDataRed.Jwc_Temp_Get(FM2.strFoldName & "braket_h.TXT") = False Then
            MsgBox("正常に【 braket_h.TXT 】が読込出来ません。" & vbCrLf & vbCrLf & "このまま続けることができません。", MsgBoxStyle.Critical, Me.Text)
            Me.Close()
            Exit Sub
        End If

        ' Restores the pipe colour after the end brackets switched to ComboBox10's colour.
        strWriteBuff.Append("lc" & ComboBox4.SelectedIndex + 1 & vbCrLf)
        For intLoopCount = 0 To Buraket_Coordinates.Count - 1
            ' Every bracket sits at dblUeY, with the handrail type passed as the last argument.
            Element_Data_Set(clsJwcDataRed, Buraket_Coordinates(intLoopCount), dblUeY, 0, 0, 0, 0, intHandrailType)
        Next

    End Sub

    ''' <summary>
    ''' Places the left or right end bracket template at (dblX, dblY). The mode is ComboBox10's
    ''' index plus one, and a failed read closes the form.
    ''' </summary>
    Private Sub MakeBraket(ByVal strType As String, ByVal dblX As Double, ByVal dblY As Double)
        Dim clsJwcDataRed As jwc_tenp_read  ' 図形データ読込クラス
        Dim strFileName As String
        Dim intMode As Integer

        clsJwcDataRed = New jwc_tenp_read   '図形読込クラスのインスタンスを作成

        strFileName = ""

        intMode = ComboBox10.SelectedIndex + 1
        Select Case strType
            Case "L"    '手すりの端子台を書く
                strFileName = "braket_l.TXT"
            Case "R"    '手すりの端子台を書く
                strFileName = "braket_r.TXT"
        End Select

        If clsJwcDataRed.Jwc_Temp_Get(FM2.strFoldName & strFileName) = False Then
            MsgBox("正常に【 " & strFileName & " 】が読込出来ません。" & vbCrLf & vbCrLf & _
            "このまま続けることができません。", MsgBoxStyle.Critical, Me.Text)
            Me.Close()
            Exit Sub
        End If
        Element_Data_Set(clsJwcDataRed, dblX, dblY, 0, 0, 0, 0, intMode)
    End Sub

End Class
