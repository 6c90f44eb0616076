' Builds a drawing script for one window or door fitting from a temp data file of picked points
' and texts, then writes it to temp.txt. On load, the form reads jwc_temp.txt into jwc_Array. It
' gets the fitting width from two header points measured against the reference line, and the
' fitting code, sill height and window height from the text entries. Saved settings from
' *_tategu.dat are then restored over these values. On OK, the chosen fitting type appends line
' records to the shared strWriteBuff, using panel rectangles from CalcTateguPoint and the frame
' widths copied into shared fields. The buffer is written to temp.txt and the settings are saved
' in the same fixed order Load_Setting reads them.
Imports System.Text.RegularExpressions

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Used twice: GetCrossPoint treats a denominator below this as parallel lines, and
    ''' JudgePointInRect accepts a point this close to a zero-width segment.
    ''' </summary>
    Private Const ZERO As Double = 0.000001     '交点計算の許容誤差

    ''' <summary>
    ''' Set by Option_On and Option_Off; Mume_True reads it to decide whether TextBox17 may be
    ''' edited.
    ''' </summary>
    Private blnTateguSelectFlag As Boolean      '欄間ありのときTrue
    ''' <summary>
    ''' Set by GetTateguWide as the absolute difference of the two measured distances, then copied
    ''' into TextBox5 (transom width) and TextBox6 (main width) at load.
    ''' </summary>
    Private dblWide As Double                   '建具の幅
    ''' <summary>
    ''' Smaller of the two measured distances; CalcTateguPoint adds it to the reference X to place
    ''' the left edge of the first panel.
    ''' </summary>
    Private dblL_Hanare As Double               '基準線から建具の左端まで
    ''' <summary>
    ''' Once True, later texts are no longer tested for a sill height; if still False after the
    ''' scan, the user is prompted.
    ''' </summary>
    Private blnKoshi_Success As Boolean         '腰高を図面から取得した
    Private dbl_Koshi_H As Double               '腰高
    Private blnMadoH_Success As Boolean         '窓高を図面から取得した
    Private dbl_Mdo_H As Double                 '窓高
    Private dblGakubuchiLx As Double            '額縁の左X
    Private dblGakubuchiRx As Double            '額縁の右X

    ''' <summary>
    ''' The order matters: the width must exist before the split calculations, and Load_Setting runs
    ''' last so saved values replace the ones taken from the drawing.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        FM1.Init()

        ' Everything after this reads jwc_Array, so the form closes before any of it runs when the
        ' temp file cannot be read.
        If jwc_Array.Jwc_Temp_Get(FM1.strFoldName & "jwc_temp.txt") = False Then
            MsgBox("正常に【 jwc_temp.txt 】が読込出来ません。" & vbCrLf & vbCrLf & "このまま続けることができません。", MsgBoxStyle.Critical, Me.Text)
            Me.Close()
            Exit Sub
        End If
        FM1.Get_Color()

        GetTateguWide()                 '2点から幅と左端を取得する
        TextBox5.Text = dblWide
        TextBox6.Text = dblWide
        RanmaWideCalc()
        WideCalc()
        GetTateguFugou()                '文字から建具符号、腰高、窓高を取得する
        ' Setting text boxes here raises their TextChanged handlers, so the split widths and
        ' TextBox8 are recomputed from the restored values.
        Load_Setting()

        Me.Text = FM1.strAplicationName  'タイトルバーにアプリケーション名を表示
    End Sub

    ''' <summary>
    ''' Copies colour and frame widths into shared fields read by the drawing routines, writes
    ''' header records, draws the main part then the transom, and only then writes the file and
    ''' saves settings.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim strType_2 As String

        ' Colour numbers start at 1, so index 0 becomes 1; with nothing selected the value is 0.
        strTateguColor = ComboBox10.SelectedIndex + 1
        strKickColor = ComboBox5.SelectedIndex + 1
        dblLR_WakuMitsuke = Val(TextBox13.Text)
        dblUp_WakuMitsuke = Val(TextBox15.Text)
        dblLu_WakuMitsuke = Val(TextBox16.Text)

        If ComboBox15.SelectedIndex <> -1 Then
            ' The layer record uses the index in lowercase hexadecimal, e.g. index 10 gives "lya";
            ' no layer record is written when nothing is selected.
            strWriteBuff.Append("ly" & StrConv(Hex(ComboBox15.SelectedIndex), VbStrConv.Lowercase, 0) & vbCrLf)
        End If
        strWriteBuff.Append("lc" & strTateguColor & vbCrLf)
        strWriteBuff.Append("lt1" & vbCrLf)

        ' The fitting code's first two letters: aluminium (AW, AD), fusuma (F-) or other.
        Select Case StrConv(Strings.Mid(Label32.Text, 1, 2), VbStrConv.Uppercase)
            Case "AW", "AD"
                strType_2 = "AL"
            Case "F-"
                strType_2 = "F-"
            Case Else
                strType_2 = "O"
        End Select

        ' Select Case True runs the first checked option only; if none is checked, the header
        ' records are still written but no main part is drawn.
        Select Case True
            Case RadioButton1.Checked   '引違い
                MakeHikitigai("M", strType_2)
            Case RadioButton2.Checked   '4枚引違い
                MakeForthHikitigai("M", strType_2)
            Case RadioButton3.Checked   '引戸
                MakeHiki("M", strType_2)
            Case RadioButton4.Checked   '開き
                MakeHiraki("M", strType_2)
            Case RadioButton6.Checked   'FIX
                MakeFix("M", strType_2)
        End Select

        ' The transom is drawn only with RadioButton29 checked, always after the main part, using
        ' the "R" variants.
        If RadioButton29.Checked = True Then    '欄間あり
            Select Case True
                Case RadioButton20.Checked
                    MakeFix("R", strType_2)
                Case RadioButton21.Checked
                    MakeHikitigai("R", strType_2)
                Case RadioButton24.Checked
                    MakeForthHikitigai("R", strType_2)
                Case RadioButton25.Checked
                    MakeHiraki("R", strType_2)
            End Select
        End If

        Write_TempTextData()
        Save_Setting()
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Enables or disables both the transom type options and the transom-related inputs together.
    ''' </summary>
    Private Sub RadioButton29_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton29.CheckedChanged
        If RadioButton29.Checked = True Then
            Option_On()
            Opreater_True()
        Else
            Option_Off()
            Opreater_False()
        End If
    End Sub

    ''' <summary>
    ''' Both counters share one handler, so either change recomputes the main and transom panel
    ''' widths.
    ''' </summary>
    Private Sub NumericUpDown_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged, NumericUpDown2.ValueChanged
        WideCalc()
        RanmaWideCalc()
    End Sub

    ''' <summary>
    ''' With AwayFromZero, 0.125 to two digits gives 0.13 and 2.5 to zero digits gives 3, where
    ''' default banker's rounding would give 0.12 and 2.
    ''' </summary>
    Private Function ToHalfAdjust(ByVal dblValue As Double, ByVal intDigits As Integer) As Double
        '四捨五入（0から遠い方へ）
        Return Math.Round(dblValue, intDigits, MidpointRounding.AwayFromZero)
    End Function

    Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress, TextBox3.KeyPress, TextBox7.KeyPress, TextBox11.KeyPress, TextBox9.KeyPress, TextBox16.KeyPress, TextBox15.KeyPress, TextBox13.KeyPress, TextBox12.KeyPress, TextBox22.KeyPress, TextBox21.KeyPress, TextBox17.KeyPress
        ' Control characters below space, such as Backspace, pass through; space to comma, "/" and
        ' everything above "9" (letters included) are rejected.
        If (e.KeyChar >= CChar(" ") And e.KeyChar < CChar("-")) Or e.KeyChar > CChar("9") Or e.KeyChar = CChar("/") Then
            'キー入力された文字が0から9と"-"、"."以外の場合
            Beep()                                  '警告音を出す
            e.Handled = True                        '入力された文字を無効にする
        End If
    End Sub

    ''' <summary>
    ''' TextBox2 is the gap between transom panels, so its change re-splits the transom width.
    ''' </summary>
    Private Sub TextBox2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        RanmaWideCalc()
    End Sub
    ''' <summary>
    ''' TextBox9 is the gap between main panels, so its change re-splits the main width.
    ''' </summary>
    Private Sub TextBox9_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox9.TextChanged
        WideCalc()
    End Sub

    Private Sub Opreater_False()
        TextBox21.Enabled = False
        RadioButton18.Enabled = False
        RadioButton19.Enabled = False
        RadioButton5.Enabled = False
        TextBox22.Enabled = False
        ComboBox1.Enabled = False
    End Sub

    Private Sub Opreater_True()
        TextBox21.Enabled = True
        RadioButton18.Enabled = True
        RadioButton19.Enabled = True
        RadioButton5.Enabled = True
        TextBox22.Enabled = True
        ComboBox1.Enabled = True
    End Sub

    ''' <summary>
    ''' Runs when the transom is switched on; Mume_True must follow the flag change because it reads
    ''' the flag.
    ''' </summary>
    Private Sub Option_On()
        RadioButton24.Enabled = True
        RadioButton25.Enabled = True
        RadioButton20.Enabled = True
        RadioButton21.Enabled = True
        blnTateguSelectFlag = True
        Mume_True()
    End Sub

    Private Sub Option_Off()
        RadioButton24.Enabled = False
        RadioButton25.Enabled = False
        RadioButton20.Enabled = False
        RadioButton21.Enabled = False
        blnTateguSelectFlag = False
        Mume_True()
    End Sub

    ''' <summary>
    ''' TextBox17 is touched only when CheckBox1 is checked; otherwise its enabled state stays as it
    ''' was.
    ''' </summary>
    Private Sub Mume_True()
        If CheckBox1.Checked = True Then
            If blnTateguSelectFlag = True Then
                TextBox17.Enabled = True
            Else
                TextBox17.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns one record of four space-separated numbers plus a newline, e.g. (0, 0, 100, 50.5)
    ''' gives "0 0 100 50.5".
    ''' </summary>
    Public Function Write_Line_Data( _
            ByVal dblX1 As Double, _
            ByVal dblY1 As Double, _
            ByVal dblX2 As Double, _
            ByVal dblY2 As Double) As String
        'ライン始点、終点座標をスクリプト出力

        Dim strMessage As String

        strMessage = _
                    dblX1 & " " & _
                    dblY1 & " " & _
                    dblX2 & " " & _
                    dblY2 & vbNewLine
        Write_Line_Data = strMessage

    End Function

    ''' <summary>
    ''' Writes each line as Ax + By + C = 0 and solves both by Cramer's rule. shtInfomation is 0 for
    ''' parallel lines, otherwise 1, plus 1 if the point lies within the first segment's box and
    ''' plus 2 if within the second's; 4 means on both. Example: (0,0)-(10,0) and (5,-5)-(5,5) give
    ''' A1=0, B1=10, C1=0, A2=-10, B2=0, C2=50, denominator 100, point (5,0), result 4.
    ''' </summary>
    Public Function GetCrossPoint(ByVal dblLineX1 As Double, ByVal dblLineY1 As Double, ByVal dblLineX2 As Double, ByVal dblLineY2 As Double, ByVal dblLineX3 As Double, ByVal dblLineY3 As Double, ByVal dblLineX4 As Double, ByVal dblLineY4 As Double) As Point
        '2つの線分から交点を求める関数

        '以下のように変数を置く
        '点1、点2を通る線をline-1
        '点3、点4を通る線をline-2とする

        Dim dblA1, dblB1, dblC1, dblA2, dblB2, dblC2 As Double


        'line-1の線をAx + By + C = 0とした場合の
        'A,B,C を計算する
        dblA1 = dblLineY1 - dblLineY2
        dblB1 = dblLineX2 - dblLineX1
        dblC1 = dblLineX1 * dblLineY2 - dblLineX2 * dblLineY1

        'line-2の線をAx + By + C = 0とした場合の
        'A,B,C を計算する
        dblA2 = dblLineY3 - dblLineY4
        dblB2 = dblLineX4 - dblLineX3
        dblC2 = dblLineX3 * dblLineY4 - dblLineX4 * dblLineY3

        Dim dblDeno As Double
        Dim pstPoint As Point

        dblDeno = dblA1 * dblB2 - dblA2 * dblB1
        ' A near-zero denominator means the lines are parallel or the same; no coordinates are
        ' computed in that case.
        If Math.Abs(dblDeno) < ZERO Then

            GetCrossPoint.shtInfomation = 0
            Exit Function

        End If

        pstPoint.shtInfomation = 1

        pstPoint.dblX = (dblB1 * dblC2 - dblB2 * dblC1) / dblDeno
        pstPoint.dblY = (dblA2 * dblC1 - dblA1 * dblC2) / dblDeno

        If pstPoint.shtInfomation = 1 Then
            If JudgePointInRect(pstPoint.dblX, pstPoint.dblY, dblLineX1, dblLineY1, dblLineX2, dblLineY2) Then
                pstPoint.shtInfomation = CShort(pstPoint.shtInfomation + 1)
            End If
            If JudgePointInRect(pstPoint.dblX, pstPoint.dblY, dblLineX3, dblLineY3, dblLineX4, dblLineY4) Then
                pstPoint.shtInfomation = CShort(pstPoint.shtInfomation + 2)
            End If
        End If

        GetCrossPoint = pstPoint

    End Function

    ''' <summary>
    ''' Checks the point against the box spanned by the two ends, in either order. A Case range with
    ''' its lower bound second matches nothing, so both orders are listed.
    ''' </summary>
    Public Function JudgePointInRect(ByVal dblPointX As Double, ByVal dblPointY As Double, ByVal dblRectX1 As Double, ByVal dblRectY1 As Double, ByVal dblRectX2 As Double, ByVal dblRectY2 As Double) As Boolean
        '線分の交点の座標が含まれる矩形(始点、終点を対角とする矩形)を求める関数
        JudgePointInRect = False

        Select Case dblPointX
            Case dblRectX1 To dblRectX2
            Case dblRectX2 To dblRectX1
            Case Else
                ' A vertical segment (X1 = X2) matches the range only on exact equality, so a
                ' point within ZERO of that X is also accepted; the Y test does the same for
                ' horizontal segments.
                If dblRectX1 = dblRectX2 And Math.Abs(dblRectX1 - dblPointX) < ZERO Then
                Else
                    Exit Function
                End If
        End Select

        Select Case dblPointY
            Case dblRectY1 To dblRectY2
            Case dblRectY2 To dblRectY1
            Case Else
                If dblRectY1 = dblRectY2 And Math.Abs(dblRectY1 - dblPointY) < ZERO Then
                Else
                    Exit Function
                End If
        End Select

        JudgePointInRect = True

    End Function

    ''' <summary>
    ''' Wraps the difference of two angles into a non-negative value, e.g. back 30 and front 350
    ''' give -320 and then 40.
    ''' </summary>
    Private Function Two_line_angle(ByVal dblBack_Kakudo As Double, ByVal dblFront_Kakudo As Double) As Double
        Dim dblMath As Double

        dblMath = dblBack_Kakudo - dblFront_Kakudo
        Select Case dblMath
            Case Is < 0
                Two_line_angle = 360 + dblMath
            Case Else
                Two_line_angle = dblMath
        End Select

    End Function

    ''' <summary>
    ''' Measures both header points against the reference line with GetPerpendicular; the distance
    ''' between the two results is the fitting width, and the smaller result is the left offset.
    ''' </summary>
    Private Sub GetTateguWide()
        Dim jwc As jwc_tenp_read
        jwc = jwc_Array

        Dim dblCancelPerpendicular As Double

        Dim dblBackPerpendicular As Double

        dblCancelPerpendicular = _
            GetPerpendicular.GetPerpendicular(FM1.dblReferenceLineX1, FM1.dblReferenceLineY1, _
            FM1.dblReferenceLineX2, FM1.dblReferenceLineY2, jwc.JwcTempData.SudtHeader.strHp(1, 1), jwc.JwcTempData.SudtHeader.strHp(2, 1))

        dblBackPerpendicular = _
            GetPerpendicular.GetPerpendicular(FM1.dblReferenceLineX1, FM1.dblReferenceLineY1, _
            FM1.dblReferenceLineX2, FM1.dblReferenceLineY2, jwc.JwcTempData.SudtHeader.strHp(1, 2), jwc.JwcTempData.SudtHeader.strHp(2, 2))

        ' Subtracting as Decimal keeps differences such as 1000.3 - 100.1 from showing stray
        ' binary digits.
        dblWide = CDbl(Math.Abs(CDec(dblBackPerpendicular) - CDec(dblCancelPerpendicular)))

        'Format widthが表示形式の数値。
        TextBox14.Text = Format(ToHalfAdjust(dblWide, 2), "####.##")

        If dblCancelPerpendicular >= dblBackPerpendicular Then
            dblL_Hanare = dblBackPerpendicular
        Else
            dblL_Hanare = dblCancelPerpendicular
        End If

    End Sub

    ''' <summary>
    ''' Scans the text entries in order; each must hold a sill height, a fitting code or a plain
    ''' number. The first entry that matches none stops the scan and closes the form. Values not
    ''' found are then asked for by input box.
    ''' </summary>
    Private Sub GetTateguFugou()

        Dim blnMatch As Boolean
        Dim i, intRevStingPosition As Integer
        Dim strKoshiBuff As String
        Dim strBuff As String

        Dim jwc As jwc_tenp_read
        jwc = jwc_Array


        ' Index 0 is skipped; with no entries the loop never runs, blnMatch stays False and the
        ' form closes.
        For i = 1 To UBound(jwc.JwcTempData.SudtMoji)

            blnMatch = False
            strBuff = StrConv(jwc.JwcTempData.SudtMoji(i).strString, VbStrConv.Uppercase)

            '文字列に腰高の記号がある場合
            If blnKoshi_Success = False Then
                If System.Text.RegularExpressions.Regex.IsMatch(strBuff, "SL|FL|GL") Then

                    intRevStingPosition = InStrRev(StrConv(jwc.JwcTempData.SudtMoji(i).strString, VbStrConv.Uppercase), "L")

                    ' Takes the text after the last "L" and drops "±", so "FL+900" gives 900 and
                    ' "GL±0" gives 0. If anything else is left, the sill height is asked for below.
                    strKoshiBuff = Mid(jwc.JwcTempData.SudtMoji(i).strString, intRevStingPosition + 1)
                    strKoshiBuff = Replace(strKoshiBuff, "±", "")
                    ' A failed parse leaves the value 0 and the flag False, so a later text may
                    ' still supply it, or the user is prompted.
                    blnKoshi_Success = Double.TryParse(strKoshiBuff, dbl_Koshi_H)
                    TextBox19.Text = dbl_Koshi_H
                    blnMatch = True
                End If
            End If

            strBuff = StrConv(jwc.JwcTempData.SudtMoji(i).strString, VbStrConv.Uppercase)

            '文字列に建具符号がある場合
            If System.Text.RegularExpressions.Regex.IsMatch(strBuff, "AW|AD|SD|SW|SSD|SSW|WD|LD|SPD|SPW|PW|F-|CD|ACD|GB|STD|AG|SG|BT|STW|XD|XW|PD|LHD|SSS") Then
                Label32.Text = jwc.JwcTempData.SudtMoji(i).strString
                blnMatch = True
            End If

            '文字列が数字しかない場合
            If blnMadoH_Success = False Then
                ' Only the first text made up solely of an optional sign, digits, commas and dots
                ' is taken as the window height; it also goes into TextBox20 as the total height.
                If Regex.IsMatch(strBuff, "^[+-]?[0-9,.]+$") Then
                    dbl_Mdo_H = Double.Parse(jwc.JwcTempData.SudtMoji(i).strString)
                    blnMadoH_Success = True
                    TextBox8.Text = dbl_Mdo_H
                    TextBox20.Text = dbl_Mdo_H
                    blnMatch = True
                End If
            End If

            ' blnMatch is reset for each text, so it tells whether this one text matched anything.
            If blnMatch = False Then Exit For

        Next

        ' Reached with blnMatch False only through the Exit For above or with no entries at all.
        If blnMatch = False Then
            MsgBox("不正な値が含まれているので終了します。", MsgBoxStyle.Critical, Me.Text)
            Me.Close()
            Exit Sub
        End If


        If blnKoshi_Success = False Then
            ' Val of an empty reply, as on Cancel, gives 0, which is accepted for the sill height.
            dbl_Koshi_H = Val(DataInput("腰高を取得できませんでした。" & vbNewLine & vbNewLine & _
                                        "腰高を入力してください。"))
            TextBox19.Text = dbl_Koshi_H

        End If


        If blnMadoH_Success = False Then
            dbl_Mdo_H = Val(DataInput("窓高を取得できませんでした。" & vbNewLine & vbNewLine & _
                                      "窓高を入力してください。"))
            ' Zero or negative, including an empty or cancelled reply, closes the form.
            If dbl_Mdo_H <= 0 Then
                MsgBox("不正な値が入力されましたので終了します。", MsgBoxStyle.Critical, Me.Text)
                Me.Close()
            End If
            TextBox8.Text = dbl_Mdo_H
            TextBox20.Text = dbl_Mdo_H
        End If

    End Sub
    ''' <summary>
    ''' InputBox returns an empty string when the user cancels.
    ''' </summary>
    Private Function DataInput(ByVal strString As String) As String
        DataInput = InputBox(strString, Me.Text)
    End Function
    ''' <summary>
    ''' Replaces temp.txt with the whole buffer built by Button1_Click; Print adds no extra line
    ''' ending after the buffer.
    ''' </summary>
    Private Sub Write_TempTextData()

        Dim intFileNo As Integer
        intFileNo = FreeFile()

        'テスト用。
        If FM1.blnCheck = True Then
            FM1.strFoldName = "C:\Documents and Settings\user01\デスクトップ\"
        End If

        'temp.txtファイルの書き出し開始
        FileOpen(intFileNo, FM1.strFoldName & "temp.txt", OpenMode.Output, OpenAccess.Default, OpenShare.LockWrite)
        'ログ書き出し
        Print(intFileNo, strWriteBuff.ToString)
        FileClose(intFileNo)

    End Sub

    ''' <summary>
    ''' Writes 30 lines in a fixed order: 12 text boxes, 4 check boxes, 7 radio buttons and 7 combo
    ''' indexes. Load_Setting reads them back in exactly this order, so any change here must be
    ''' mirrored there. Booleans are written as True or False, and an empty combo as -1.
    ''' </summary>
    Private Sub Save_Setting()
        '設定をファイルに書き込み
        '引数　　　：無し
        '戻り値　　：無し
        Dim intFileNo As Integer
        intFileNo = FreeFile()

        Try
            '設定ファイルの書き出し開始
            FileOpen(intFileNo, FM1.strFoldName & FM1.strFileName & "_tategu.dat", OpenMode.Output, OpenAccess.Default, OpenShare.LockWrite)

            PrintLine(intFileNo, TextBox2.Text)
            PrintLine(intFileNo, TextBox3.Text)
            PrintLine(intFileNo, TextBox7.Text)
            PrintLine(intFileNo, TextBox8.Text)
            PrintLine(intFileNo, TextBox9.Text)
            PrintLine(intFileNo, TextBox11.Text)
            PrintLine(intFileNo, TextBox12.Text)
            PrintLine(intFileNo, TextBox13.Text)
            PrintLine(intFileNo, TextBox15.Text)
            PrintLine(intFileNo, TextBox16.Text)
            PrintLine(intFileNo, TextBox17.Text)
            PrintLine(intFileNo, TextBox21.Text)
            PrintLine(intFileNo, CheckBox1.Checked)
            PrintLine(intFileNo, CheckBox2.Checked)
            PrintLine(intFileNo, CheckBox3.Checked)
            PrintLine(intFileNo, CheckBox5.Checked)
            PrintLine(intFileNo, RadioButton16.Checked)
            PrintLine(intFileNo, RadioButton17.Checked)
            PrintLine(intFileNo, RadioButton20.Checked)
            PrintLine(intFileNo, RadioButton21.Checked)
            PrintLine(intFileNo, RadioButton29.Checked)
            PrintLine(intFileNo, RadioButton24.Checked)
            PrintLine(intFileNo, RadioButton25.Checked)
            PrintLine(intFileNo, ComboBox10.SelectedIndex)
            PrintLine(intFileNo, ComboBox1.SelectedIndex)
            PrintLine(intFileNo, ComboBox2.SelectedIndex)
            PrintLine(intFileNo, ComboBox3.SelectedIndex)
            PrintLine(intFileNo, ComboBox4.SelectedIndex)
            PrintLine(intFileNo, ComboBox5.SelectedIndex)
            PrintLine(intFileNo, ComboBox15.SelectedIndex)
        Catch errC As Exception
            MessageBox.Show(errC.Message, Me.Text)
        Finally


            ' FileClose with no arguments closes every file opened with FileOpen, not only this
            ' one.
            FileClose()
        End Try

    End Sub
    ''' <summary>
    ''' Reads the 30 lines in Save_Setting's order. Each assignment raises the control's change
    ''' events: restoring TextBox3 and then TextBox17 recomputes TextBox8 after its own line is
    ''' read, so TextBox8 ends as TextBox20 minus TextBox3 minus TextBox17. If reading stops on an
    ''' exception, the controls already set keep their new values.
    ''' </summary>
    Private Sub Load_Setting()
        '初期ドア設定ファイル読み込み
        '引数　　　：無し
        '戻り値　　：無し
        Dim intFileNo As Integer
        Dim strReadBuffer As String
        intFileNo = FreeFile()

        Try
            '設定ファイルの読込み開始
            FileOpen(intFileNo, FM1.strFoldName & FM1.strFileName & "_tategu.dat", OpenMode.Input, OpenAccess.Read, OpenShare.LockWrite)

            strReadBuffer = LineInput(intFileNo)
            TextBox2.Text = strReadBuffer
            strReadBuffer = LineInput(intFileNo)
            TextBox3.Text = strReadBuffer
            strReadBuffer = LineInput(intFileNo)
            TextBox7.Text = strReadBuffer
            strReadBuffer = LineInput(intFileNo)
            TextBox8.Text = strReadBuffer
            strReadBuffer = LineInput(intFileNo)
            TextBox9.Text = strReadBuffer
            strReadBuffer = LineInput(intFileNo)
            TextBox11.Text = strReadBuffer
            strReadBuffer = LineInput(intFileNo)
            TextBox12.Text = strReadBuffer
            strReadBuffer = LineInput(intFileNo)
            TextBox13.Text = strReadBuffer
            strReadBuffer = LineInput(intFileNo)
            TextBox15.Text = strReadBuffer
            strReadBuffer = LineInput(intFileNo)
            TextBox16.Text = strReadBuffer
            strReadBuffer = LineInput(intFileNo)
            TextBox17.Text = strReadBuffer
            strReadBuffer = LineInput(intFileNo)
            TextBox21.Text = strReadBuffer
            strReadBuffer = LineInput(intFileNo)
            CheckBox1.Checked = CBool(strReadBuffer)
            strReadBuffer = LineInput(intFileNo)
            CheckBox2.Checked = CBool(strReadBuffer)
            strReadBuffer = LineInput(intFileNo)
            CheckBox3.Checked = CBool(strReadBuffer)
            strReadBuffer = LineInput(intFileNo)
            CheckBox5.Checked = CBool(strReadBuffer)
            strReadBuffer = LineInput(intFileNo)
            RadioButton16.Checked = CBool(strReadBuffer)
            strReadBuffer = LineInput(intFileNo)
            RadioButton17.Checked = CBool(strReadBuffer)
            strReadBuffer = LineInput(intFileNo)
            RadioButton20.Checked = CBool(strReadBuffer)
            strReadBuffer = LineInput(intFileNo)
            RadioButton21.Checked = CBool(strReadBuffer)
            strReadBuffer = LineInput(intFileNo)
            RadioButton29.Checked = CBool(strReadBuffer)
            strReadBuffer = LineInput(intFileNo)
            RadioButton24.Checked = CBool(strReadBuffer)
            strReadBuffer = LineInput(intFileNo)
            RadioButton25.Checked = CBool(strReadBuffer)
            strReadBuffer = LineInput(intFileNo)
            ComboBox10.SelectedIndex = strReadBuffer
            strReadBuffer = LineInput(intFileNo)
            ComboBox1.SelectedIndex = strReadBuffer
            strReadBuffer = LineInput(intFileNo)
            ComboBox2.SelectedIndex = strReadBuffer
            strReadBuffer = LineInput(intFileNo)
            ComboBox3.SelectedIndex = strReadBuffer
            strReadBuffer = LineInput(intFileNo)
            ComboBox4.SelectedIndex = strReadBuffer
            strReadBuffer = LineInput(intFileNo)
            ComboBox5.SelectedIndex = strReadBuffer
            strReadBuffer = LineInput(intFileNo)
            ComboBox15.SelectedIndex = strReadBuffer
        Catch errA As System.IO.FileNotFoundException

            ' A missing file only shows a message; the form stays open with the values taken from
            ' the drawing.
            MessageBox.Show("初期設定ファイル 【 " & FM1.strFileName & _
                            "_tategu.dat 】 がありません。" & vbNewLine & vbNewLine & "【 " & FM1.strFileName & _
                            ".exe 】 と同じフォルダに【 " & FM1.strFileName & _
                           "_tategu.dat 】が必要です。", Me.Text, _
                            MessageBoxButtons.OK)


        Catch errB As Exception
            'ヒットしないエラーで停止の為
            MessageBox.Show(errB.Message, Me.Text)
        Finally
            'オープンされているファイルのクローズ
            FileClose(intFileNo)
        End Try

    End Sub

    Private Sub RanmaWideCalc()
        Dim decCount As Decimal = NumericUpDown2.Value
        ' A count below 1 leaves TextBox4 unchanged, which also avoids dividing by zero.
        If Val(decCount.ToString) >= 1 Then
            ' Splits TextBox5 into n equal parts with n−1 gaps of TextBox2 between them: 3000 with
            ' a gap of 30 and 3 parts gives (3000 − 60) / 3 = 980. With one part the result equals
            ' TextBox5.
            TextBox4.Text = (Val(TextBox5.Text) - Val(TextBox2.Text) * (Val(NumericUpDown2.Value.ToString) - 1)) / Val(NumericUpDown2.Value.ToString)
        End If
    End Sub

    Private Sub WideCalc()
        Dim decCount As Decimal = NumericUpDown1.Value
        If Val(decCount.ToString) >= 1 Then
            ' Same split for the main part, e.g. a width of 1800, a gap of 0 and 2 panels give 900
            ' in TextBox18.
            TextBox18.Text = (Val(TextBox6.Text) - Val(TextBox9.Text) * (Val(NumericUpDown1.Value.ToString) - 1)) / Val(NumericUpDown1.Value.ToString)
        End If
    End Sub

    Private Sub TextBox3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged
        ' Main height is the total height minus the transom height and the TextBox17 value, e.g.
        ' 2000 - 400 - 100 = 1500; CalcTateguPoint puts the transom that TextBox17 value above the
        ' main top.
        TextBox8.Text = Val(TextBox20.Text) - Val(TextBox3.Text) - Val(TextBox17.Text)
    End Sub

    Private Sub TextBox17_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBox17.Validating
        ' Zero, including an empty box, is allowed; any other value below 100, negatives included,
        ' keeps focus in the box.
        If Val(TextBox17.Text) <> 0 AndAlso Val(TextBox17.Text) < 100 Then
            e.Cancel = True
            MsgBox("最小寸法は100以上です。", MsgBoxStyle.Exclamation, Me.Text)
        End If
    End Sub

    Private Sub TextBox17_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox17.TextChanged
        TextBox8.Text = Val(TextBox20.Text) - Val(TextBox3.Text) - Val(TextBox17.Text)
    End Sub

    ''' <summary>
    ''' TextBox12 replaces the lower frame width in Calc_SyouziPoint only while this box is checked,
    ''' so unchecking also clears it.
    ''' </summary>
    Private Sub CheckBox5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged
        If CheckBox5.Checked = True Then
            TextBox12.Enabled = True
            ComboBox5.Enabled = True
        Else
            TextBox12.Enabled = False
            TextBox12.Text = ""
            ComboBox5.Enabled = False
        End If
    End Sub

    Private Sub TextBox7_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox7.TextChanged
        ' TextBox7 and TextBox11 always add up to TextBox6. Assigning the value the other box
        ' implies leaves the text unchanged, which raises no further TextChanged: with 1800,
        ' typing 600 gives 1200, and the write-back of 600 stops there.
        TextBox11.Text = Val(TextBox6.Text) - Val(TextBox7.Text)
    End Sub

    Private Sub TextBox11_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox11.TextChanged
        TextBox7.Text = Val(TextBox6.Text) - Val(TextBox11.Text)
    End Sub

    ''' <summary>
    ''' Fills the four TateguZahyou lists with one rectangle per panel, from the left edge of the
    ''' fitting: "M" the main part above the sill, "R" the transom above the transom bar.
    ''' </summary>
    Private Sub CalcTateguPoint(ByVal strType As String)
        Dim intLoop As Integer
        Dim intCount As Integer
        Dim dblPanelWide As Double
        Dim dblSukima As Double
        Dim dblX As Double
        Dim dblY1 As Double
        Dim dblY2 As Double

        ' Cleared each call, so the lists hold only the part last computed.
        TateguZahyouX1.Clear()
        TateguZahyouY1.Clear()
        TateguZahyouX2.Clear()
        TateguZahyouY2.Clear()

        ' For "R" the transom starts above the sill, the main height and the TextBox17 value, and
        ' is TextBox3 high; otherwise the main part runs from the sill up by TextBox8. With
        ' reference Y 0, a sill of 900 and a height of 1100, the main part spans 900 to 2000.
        If strType = "R" Then
            intCount = Val(NumericUpDown2.Value.ToString)
            dblPanelWide = Val(TextBox4.Text)
            dblSukima = Val(TextBox2.Text)
            dblY1 = FM1.dblReferencePointY + Val(TextBox19.Text) + Val(TextBox8.Text) + Val(TextBox17.Text)
            dblY2 = dblY1 + Val(TextBox3.Text)
        Else
            intCount = Val(NumericUpDown1.Value.ToString)
            dblPanelWide = Val(TextBox18.Text)
            dblSukima = Val(TextBox9.Text)
            dblY1 = FM1.dblReferencePointY + Val(TextBox19.Text)
            dblY2 = dblY1 + Val(TextBox8.Text)
        End If
        ' At least one panel is always produced, even when the counter reads 0.
        If intCount < 1 Then intCount = 1

        ' Each panel starts one panel width plus one gap to the right of the last, e.g. left 100,
        ' width 880, gap 40 give 100-980 and 1020-1900.
        dblX = FM1.dblReferencePointX + dblL_Hanare
        For intLoop = 0 To intCount - 1
            TateguZahyouX1.Add(dblX)
            TateguZahyouY1.Add(dblY1)
            TateguZahyouX2.Add(dblX + dblPanelWide)
            TateguZahyouY2.Add(dblY2)
            dblX = dblX + dblPanelWide + dblSukima
        Next
    End Sub

    ''' <summary>
    ''' One sash of a sliding window: the glass outline inside the frame (not for "O") and the
    ''' sliding mark, its barb at the right end for "S" and at the left end for "N".
    ''' </summary>
    Private Sub Calc_SyouziPoint(ByVal dblX1 As Double, ByVal dblY1 As Double, ByVal dblX2 As Double, ByVal dblY2 As Double, ByVal strSN As String, ByVal strType_2 As String, ByVal strType As String)
        Dim dblShita As Double
        Dim dblCenterX As Double
        Dim dblMarkY As Double

        ' Bottom inset of the glass outline: the lower frame width, or TextBox12 while CheckBox5
        ' is checked.
        dblShita = dblLu_WakuMitsuke
        If CheckBox5.Checked = True Then
            dblShita = Val(TextBox12.Text)
        End If

        ' Four lines inset by the side width left and right, the upper width at the top and
        ' dblShita at the bottom, drawn from the lower left going up, across, down and back.
        If strType_2 <> "O" Then
            strWriteBuff.Append(Write_Line_Data(dblX1 + dblLR_WakuMitsuke, dblY1 + dblShita, dblX1 + dblLR_WakuMitsuke, dblY2 - dblUp_WakuMitsuke))
            strWriteBuff.Append(Write_Line_Data(dblX1 + dblLR_WakuMitsuke, dblY2 - dblUp_WakuMitsuke, dblX2 - dblLR_WakuMitsuke, dblY2 - dblUp_WakuMitsuke))
            strWriteBuff.Append(Write_Line_Data(dblX2 - dblLR_WakuMitsuke, dblY2 - dblUp_WakuMitsuke, dblX2 - dblLR_WakuMitsuke, dblY1 + dblShita))
            strWriteBuff.Append(Write_Line_Data(dblX2 - dblLR_WakuMitsuke, dblY1 + dblShita, dblX1 + dblLR_WakuMitsuke, dblY1 + dblShita))
        End If

        '引違いの記号　400の線と200の矢（20度）
        dblCenterX = (dblX1 + dblX2) / 2
        ' The mark sits at 40% of the panel height, e.g. Y 900 to 2000 gives 900 + 550 × 0.8 =
        ' 1340.
        dblMarkY = dblY1 + (dblY2 - dblY1) / 2 * 0.8
        strWriteBuff.Append(Write_Line_Data(dblCenterX - 200, dblMarkY, dblCenterX + 200, dblMarkY))
        ' The barb is 200 long at 20 degrees, so it reaches back about 187.9 along X and up about
        ' 68.4 from the chosen end of the 400 line.
        If strSN = "S" Then
            strWriteBuff.Append(Write_Line_Data(dblCenterX + 200, dblMarkY, dblCenterX + 200 - 200 * Math.Cos(20 * Math.PI / 180), dblMarkY + 200 * Math.Sin(20 * Math.PI / 180)))
        Else
            strWriteBuff.Append(Write_Line_Data(dblCenterX - 200, dblMarkY, dblCenterX - 200 + 200 * Math.Cos(20 * Math.PI / 180), dblMarkY + 200 * Math.Sin(20 * Math.PI / 180)))
        End If
    End Sub

    Private Sub MakeTotte(ByVal dblX As Double, ByVal dblY As Double, ByVal strType As String)
        '取っ手　Yから900上に長さ200、Xから扉側へ50
        If strType = "L" Then
            strWriteBuff.Append(Write_Line_Data(dblX - 50, dblY + 900, dblX - 50, dblY + 1100))
        Else
            strWriteBuff.Append(Write_Line_Data(dblX + 50, dblY + 900, dblX + 50, dblY + 1100))
        End If
    End Sub

    Private Sub MakeCloser(ByVal dblX As Double, ByVal dblY As Double, ByVal strType As String)
        'ドアクローザー　上端から50下に長さ300、Xから扉側へ
        If strType = "L" Then
            strWriteBuff.Append(Write_Line_Data(dblX, dblY - 50, dblX + 300, dblY - 50))
        Else
            strWriteBuff.Append(Write_Line_Data(dblX, dblY - 50, dblX - 300, dblY - 50))
        End If
    End Sub

End Class
