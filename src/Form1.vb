Imports System.Text.RegularExpressions

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress, TextBox3.KeyPress, TextBox7.KeyPress, TextBox11.KeyPress, TextBox9.KeyPress, TextBox16.KeyPress, TextBox15.KeyPress, TextBox13.KeyPress, TextBox12.KeyPress, TextBox22.KeyPress, TextBox21.KeyPress, TextBox17.KeyPress
        ' Allows only control keys below space (such as Backspace), "-", "." and the digits. "/"
        ' sits between "." and "0", so it is rejected separately.
        If (e.KeyChar >= CChar(" ") And e.KeyChar < CChar("-")) Or e.KeyChar > CChar("9") Or e.KeyChar = CChar("/") Then
            'キー入力された文字が0から9と"-"、"."以外の場合
            Beep()                                  '警告音を出す
            e.Handled = True                        '入力された文字を無効にする
        End If
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        RanmaWideCalc()
    End Sub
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

    Private Sub Option_On()
        RadioButton24.Enabled = True
        RadioButton25.Enabled = True
        RadioButton20.Enabled = True
        RadioButton21.Enabled = True
        ' Mume_True reads this flag, so it must be set before the call.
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

    Private Sub Mume_True()
        ' With CheckBox1 unchecked, TextBox17 keeps whatever state it had.
        If CheckBox1.Checked = True Then
            If blnTateguSelectFlag = True Then
                TextBox17.Enabled = True
            Else
                TextBox17.Enabled = False
            End If
        End If
    End Sub

    Public Function Write_Line_Data( _
            ByVal dblX1 As Double, _
            ByVal dblY1 As Double, _
            ByVal dblX2 As Double, _
            ByVal dblY2 As Double) As String
        'ライン始点、終点座標をスクリプト出力

        Dim strMessage As String

        ' Converting Double to String through & uses the current culture, so the decimal separator
        ' may not be a dot.
        strMessage = _
                    dblX1 & " " & _
                    dblY1 & " " & _
                    dblX2 & " " & _
                    dblY2 & vbNewLine
        Write_Line_Data = strMessage

    End Function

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

        Dim blnDeno As Double
        Dim pstPoint As Point

        blnDeno = dblA1 * dblB2 - dblA2 * dblB1
        If Math.Abs(blnDeno) < ZERO Then

            ' The lines are parallel or the same line and no crossing is computed, so callers must
            ' test shtInfomation before reading the coordinates.
            GetCrossPoint.shtInfomation = 0
            Exit Function

        End If

        ' shtInfomation ends as 1 when only the infinite lines cross, 2 when the point lies inside
        ' the first segment's box only, 3 inside the second's only, and 4 inside both.
        pstPoint.shtInfomation = 1

        ' Example: (0,0)-(2,2) and (0,2)-(2,0) give A1=-2, B1=2, C1=0, A2=2, B2=2, C2=-4 and
        ' denominator -8. The crossing is (1,1) with shtInfomation 4.
        pstPoint.dblX = (dblB1 * dblC2 - dblB2 * dblC1) / blnDeno
        pstPoint.dblY = (dblA2 * dblC1 - dblA1 * dblC2) / blnDeno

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

    Public Function JudgePointInRect(ByVal dblPointX As Double, ByVal dblPointY As Double, ByVal dblRectX1 As Double, ByVal dblRectY1 As Double, ByVal dblRectX2 As Double, ByVal dblRectY2 As Double) As Boolean
        '線分の交点の座標が含まれる矩形(始点、終点を対角とする矩形)を求める関数
        JudgePointInRect = False

        Select Case dblPointX
            ' A Case range "a To b" matches only when a <= b, so both orders are tried. Bounds are
            ' inclusive and compared exactly.
            Case dblRectX1 To dblRectX2
            Case dblRectX2 To dblRectX1
            Case Else
                ' The ZERO tolerance applies only when the segment has no extent on this axis.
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

    Private Function Two_line_angle(ByVal dblBack_Kakudo As Double, ByVal dblFront_Kakudo As Double) As Double
        Dim dblMath As Double

        ' Wraps only once, so both angles are expected within one 0 to 360 turn. Back 10 and front
        ' 350 give -340, returned as 20.
        dblMath = dblBack_Kakudo - dblFront_Kakudo
        Select Case dblMath
            Case Is < 0
                Two_line_angle = 360 + dblMath
            Case Else
                Two_line_angle = dblMath
        End Select

    End Function

    Private Function Get_S_tenkaiPointData() As Boolean

        Get_S_tenkaiPointData = False

        With FM1

            Dim intFileNo As Integer
            intFileNo = FreeFile()

            Dim strBuff As String

            ' FileClose with no argument in Finally closes every file opened with FileOpen, not
            ' only this one.
            Try

                ' strFoldName must already end with a path separator, since the names are joined
                ' directly.
                FileOpen(intFileNo, .strFoldName & .strFileName & "_Point.dat", OpenMode.Input, OpenAccess.Read, OpenShare.LockWrite)

                Do Until EOF(intFileNo)

                    strBuff = LineInput(intFileNo)
                    ' Field 0 is the "hp1" tag, and fields 1 and 2 are X and Y. If several lines
                    ' match, the last one wins.
                    If Strings.Left(strBuff, 3) = "hp1" Then
                        'ポイント読み込み
                        Dim arrstrGet() As String = Split2.b(strBuff, " ")
                        '基準点座標を出力
                        .dblReferencePointX = CDbl(arrstrGet(1))
                        .dblReferencePointY = CDbl(arrstrGet(2))
                    End If
                    If Strings.Left(strBuff, 1) = " " Then
                        'ライン読み込み
                        Dim arrstrGet() As String = Split(LTrim(strBuff), " ")
                        .dblReferenceLineX1 = CDbl(arrstrGet(0))
                        .dblReferenceLineY1 = CDbl(arrstrGet(1))
                        .dblReferenceLineX2 = CDbl(arrstrGet(2))
                        .dblReferenceLineY2 = CDbl(arrstrGet(3))

                    End If

                Loop

                ' Reached only when the whole file was read. A malformed field lands in the
                ' general Catch and the result stays False.
                Get_S_tenkaiPointData = True

            Catch errA As System.IO.FileNotFoundException

                MessageBox.Show("初期設定ファイル 【 " & .strFileName & _
                                "_Point.dat 】 がありません。" & vbNewLine & vbNewLine & "【 " & .strFileName & _
                                ".exe 】 と同じフォルダに【 " & .strFileName & _
                               "_Point.dat 】が必要です。", Me.Text, _
                                MessageBoxButtons.OK)

            Catch errB As Exception
                'ヒットしないエラーで停止の為
                MessageBox.Show(errB.Message, Me.Text)

            Finally
                'オープンされているファイルのクローズ
                FileClose()
            End Try

        End With

    End Function

    Private Sub GetTateguWide()
        Dim jwc As jwc_tenp_read
        jwc = jwc_Array

        Dim dblCancelPerpendicular As String

        Dim dblBackPerpendicular As Double

        dblCancelPerpendicular = _
            GetPerpendicular.a((FM1.dblReferenceLineX1), (FM1.dblReferenceLineY1), _
            (FM1.dblReferenceLineX2), (FM1.dblReferenceLineY2), jwc.JwcTempData.SudtHeader.strHp(1, 1), jwc.JwcTempData.SudtHeader.strHp(2, 1))

        dblBackPerpendicular = _
            GetPerpendicular.a((FM1.dblReferenceLineX1), (FM1.dblReferenceLineY1), _
            (FM1.dblReferenceLineX2), (FM1.dblReferenceLineY2), jwc.JwcTempData.SudtHeader.strHp(1, 2), jwc.JwcTempData.SudtHeader.strHp(2, 2))

        ' The subtraction is done in Decimal, which rounds each distance to 15 significant digits
        ' first, so tiny binary residue does not show in the width. Distances 1200 and 3000 give a
        ' width of 1800.
        dblWide = CDbl(Math.Abs(CDec(dblBackPerpendicular) - CDec(dblCancelPerpendicular)))

        'Format widthが表示形式の数値。
        TextBox14.Text = Format(ToHalfAdjust(dblWide, 2), "####.##")

        ' dblL_Hanare keeps the nearer of the two distances, 1200 in the example above.
        If CDbl(dblCancelPerpendicular) >= dblBackPerpendicular Then
            dblL_Hanare = dblBackPerpendicular
        Else
            dblL_Hanare = CDbl(dblCancelPerpendicular)
        End If

    End Sub

    Private Sub GetTateguFugou()

        Dim blnSQ As Boolean
        Dim i, intRevStingPosition As Integer
        Dim strKoshiBuff As String
        Dim strBuff As String

        Dim jwc As jwc_tenp_read
        jwc = jwc_Array


        ' Every text item from index 1 must be the first level text, a fitting code or the first
        ' plain number. Anything else, such as a second level or a second number without a code,
        ' stops the loop and closes the form. With no items the loop never runs and the form
        ' closes too.
        For i = 1 To UBound(jwc.JwcTempData.SudtMoji)

            blnSQ = False
            strBuff = StrConv(jwc.JwcTempData.SudtMoji(i).strString, VbStrConv.Uppercase)

            '文字列に腰高の記号がある場合
            If blnKoshi_Success = False Then
                If System.Text.RegularExpressions.Regex.IsMatch(strBuff, "SL|FL|GL") Then

                    intRevStingPosition = InStrRev(StrConv(jwc.JwcTempData.SudtMoji(i).strString, VbStrConv.Uppercase), "L")

                    ' Takes the text after the last "L" and drops "±", so "FL+900" gives 900 and
                    ' "GL±0" gives 0. Double.Parse throws if anything else is left.
                    strKoshiBuff = Mid(jwc.JwcTempData.SudtMoji(i).strString, intRevStingPosition + 1)
                    strKoshiBuff = Replace(strKoshiBuff, "±", "")
                    dbl_Koshi_H = Double.Parse(strKoshiBuff)
                    blnKoshi_Success = True
                    TextBox19.Text = dbl_Koshi_H
                    blnSQ = True
                End If
            End If

            strBuff = StrConv(jwc.JwcTempData.SudtMoji(i).strString, VbStrConv.Uppercase)

            '文字列に建具符号がある場合
            If System.Text.RegularExpressions.Regex.IsMatch(strBuff, "AW|AD|SD|SW|SSD|SSW|WD|LD|SPD|SPW|PW|F-|CD|ACD|GB|STD|AG|SG|BT|STW|XD|XW|PD|LHD|SSS") Then
                ' If several items match, the last one stays shown.
                Label32.Text = jwc.JwcTempData.SudtMoji(i).strString
                blnSQ = True
            End If

            '文字列が数字しかない場合
            If blnMadoH_Success = False Then
                ' Accepts digits, commas and dots with an optional sign. Double.Parse reads commas
                ' as group separators under a culture that groups with commas, so "1,800" gives
                ' 1800.
                If Regex.IsMatch(strBuff, "^[+-]?[0-9,.]+$") Then
                    dbl_Mdo_H = Double.Parse(jwc.JwcTempData.SudtMoji(i).strString)
                    blnMadoH_Success = True
                    TextBox8.Text = dbl_Mdo_H
                    TextBox20.Text = dbl_Mdo_H
                    blnSQ = True
                End If
            End If

            If blnSQ = False Then Exit For

        Next

        If blnSQ = False Then
            MsgBox("不正な値が含まれているので終了します。", MsgBoxStyle.Critical, Me.Text)
            Me.Close()
            Exit Sub
        End If


        If blnKoshi_Success = False Then
            ' Cancel or empty input gives Val 0, which is accepted as the sill height.
            dbl_Koshi_H = Val(DateInput("腰高を取得できませんでした。" & vbNewLine & vbNewLine & _
                                        "腰高を入力してください。"))
            TextBox19.Text = dbl_Koshi_H

        End If


        If blnMadoH_Success = False Then
            dbl_Mdo_H = Val(DateInput("窓高を取得できませんでした。" & vbNewLine & vbNewLine & _
                                      "窓高を入力してください。"))
            ' Cancel also gives 0 here, so declining the prompt closes the form. Close does not
            ' end this method, so TextBox8 is still set.
            If dbl_Mdo_H <= 0 Then
                MsgBox("不正な値が入力されましたので終了します。", MsgBoxStyle.Critical, Me.Text)
                Me.Close()
            End If
            TextBox8.Text = dbl_Mdo_H
        End If

    End Sub
    Private Function DateInput(ByVal strString As String) As String
        Dim i As String
        i = InputBox(strString, Me.Text)
        DateInput = i
    End Function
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

    Private Sub Save_Setting()
        '設定をファイルに書き込み
        '引数　　　：無し
        '戻り値　　：無し
        Dim intFileNo As Integer
        intFileNo = FreeFile()

        Try
            '設定ファイルの書き出し開始
            FileOpen(intFileNo, FM1.strFoldName & FM1.strFileName & "_tategu.dat", OpenMode.Output, OpenAccess.Default, OpenShare.LockWrite)

            ' The line order here must match Load_Setting exactly. Booleans are written as True or
            ' False, and an unselected combo is written as -1.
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


            FileClose()
        End Try

    End Sub
    Private Sub Load_Setting()
        '初期ドア設定ファイル読み込み
        '引数　　　：無し
        '戻り値　　：無し
        Dim intFileNo As Integer
        Dim strReadBuffer As String
        intFileNo = FreeFile()

        ' A short file makes LineInput throw at the end, which the general Catch reports. Controls
        ' after that point keep their current values.
        Try
            '設定ファイルの読込み開始
            FileOpen(intFileNo, FM1.strFoldName & FM1.strFileName & "_tategu.dat", OpenMode.Input, OpenAccess.Read, OpenShare.LockWrite)

            ' Setting these boxes fires their TextChanged handlers. The TextBox8 value loaded
            ' below is overwritten from TextBox20, TextBox3 and TextBox17 once TextBox17 changes.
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
        If Val(decCount.ToString) > 1 Then
            ' Splits TextBox5 into n equal parts with n−1 gaps of TextBox2 between them: 3000 with
            ' a gap of 30 and 3 parts gives (3000 − 60) / 3 = 980. Below 2 parts, TextBox4 is left
            ' unchanged.
            TextBox4.Text = (Val(TextBox5.Text) - Val(TextBox2.Text) * (Val(NumericUpDown2.Value.ToString) - 1)) / Val(NumericUpDown2.Value.ToString)
        End If
    End Sub

    Private Sub WideCalc()
        Dim decCount As Decimal = NumericUpDown1.Value
        If Val(decCount.ToString) >= 1 Then
            ' Same split for TextBox6. With one part the result equals TextBox6.
            TextBox18.Text = (Val(TextBox6.Text) - Val(TextBox9.Text) * (Val(NumericUpDown1.Value.ToString) - 1)) / Val(NumericUpDown1.Value.ToString)
        End If
    End Sub

    Private Sub TextBox3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged
        ' Example: TextBox20 2000, TextBox3 100 and TextBox17 200 leave 1700. Empty boxes count as
        ' 0.
        TextBox8.Text = Val(TextBox20.Text) - Val(TextBox3.Text) - Val(TextBox17.Text)
    End Sub

    Private Sub TextBox17_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBox17.Validating
        ' Empty or 0 is allowed. Any other value under 100 keeps focus in the box.
        If Val(TextBox17.Text) <> 0 AndAlso Val(TextBox17.Text) < 100 Then
            e.Cancel = True
            MsgBox("最小寸法は100以上です。", MsgBoxStyle.Exclamation, Me.Text)
        End If
    End Sub

    Private Sub TextBox17_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox17.TextChanged
        TextBox8.Text = Val(TextBox20.Text) - Val(TextBox3.Text) - Val(TextBox17.Text)
    End Sub

    Private Sub CheckBox5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged
        If CheckBox5.Checked = True Then
            TextBox12.Enabled = True
            ComboBox5.Enabled = True
        Else
            TextBox12.Enabled = False
            ' Clearing the box means a disabled value is saved as empty.
            TextBox12.Text = ""
            ComboBox5.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The two handlers feed each other, and the exchange settles when the recomputed value
    ''' matches. For example, TextBox6 2000 and TextBox7 600 give TextBox11 1400, which gives back
    ''' 600.
    ''' </summary>
    Private Sub TextBox7_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox7.TextChanged
        TextBox11.Text = Val(TextBox6.Text) - Val(TextBox7.Text)
    End Sub

    Private Sub TextBox11_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox11.TextChanged
        TextBox7.Text = Val(TextBox6.Text) - Val(TextBox11.Text)
    End Sub

End Class
