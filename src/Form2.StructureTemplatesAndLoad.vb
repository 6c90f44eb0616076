' Builds drawing-command text for a cylinder outline and for placed template elements, appending
' every command to the shared strWriteBuff, and keeps several check boxes and combo boxes
' consistent with each other. MakeCilinda reads the first and last points of ZahyouX/ZahyouY plus
' offsets typed into text boxes. Allocation fills Buraket_Coordinates with evenly spaced X
' positions between two ends. Element_Data_Set translates and rotates a template's lines and arcs
' onto a point. Commands are lines such as "ly" (layer), "lc" (colour), "lt" (line type), four
' numbers for a segment, or "ci" for a circle or arc, so a setting line must come before the
' geometry it applies to. Load_Setting restores the form's fields from a .dat file read in a fixed
' order.
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    '当初の座標

    '後の延びしろ

    'バレット穴の座標

    'シリンダー作成
    Private Sub MakeCilinda()
        ' ZahyouX and ZahyouY each need at least one element, because index 0 and Count - 1 are
        ' read; with only one element the left and right sides coincide. Val turns empty or
        ' non-numeric text into 0, so a blank box adds no offset. Example: ZahyouY(0) = 0,
        ' TextBox12 = 100, TextBox2 = 30 and TextBox3 = 10 give Y00 = 100, Y2 = 130 and Y20 = 120.
        With Me
            ''元座標
            '上
            Dim X0 As Double = ZahyouX(0)
            Dim Y0 As Double = ZahyouY(0)
            '上更に上
            Dim X00 As Double = ZahyouX(0)
            Dim Y00 As Double = ZahyouY(0) + Val(.TextBox12.Text)

            '下
            Dim X1 As Double = ZahyouX(ZahyouX.Count - 1)
            Dim Y1 As Double = ZahyouY(ZahyouY.Count - 1)
            '下さらに下
            Dim X10 As Double = ZahyouX(ZahyouX.Count - 1)
            Dim Y10 As Double = ZahyouY(ZahyouY.Count - 1) + Val(.TextBox12.Text)

            '左
            Dim X2 As Double = ZahyouX(0)
            Dim Y2 As Double = Y00 + Val(.TextBox2.Text)


            '左更に左
            Dim X20 As Double = ZahyouX(0)
            Dim Y20 As Double = Y2 - Val(.TextBox3.Text)
            ''元座標

            '右
            Dim X3 As Double = ZahyouX(ZahyouX.Count - 1)
            Dim Y3 As Double = Y00 + Val(.TextBox2.Text)

            '右更に右
            Dim X30 As Double = ZahyouX(ZahyouX.Count - 1)
            ' Y30 and Y20 both subtract TextBox3 from Y2, so the upper horizontal line is level.
            Dim Y30 As Double = Y2 - Val(.TextBox3.Text)
            ''元座標

            If .ComboBox21.SelectedIndex <> -1 Then
                ' The layer is the zero-based index in lower-case hexadecimal, so index 10 gives
                ' "lya". It is written only when something is selected; otherwise the layer
                ' already in effect stays.
                strWriteBuff.Append("ly" & StrConv(Hex(.ComboBox21.SelectedIndex), vbLowerCase, 0) & vbCrLf)
            End If

            '先端線タイプ、色設定
            strWriteBuff.Append("lc" & .ComboBox5.SelectedIndex + 1 & vbCrLf)
            strWriteBuff.Append("lt" & .ComboBox6.SelectedIndex + 1 & vbCrLf)

            'シリンダー縦線(左)先端
            If .TextBox15.Text <> "" Then
                ' The tip line is the left vertical shifted left by TextBox15. It is drawn only
                ' when the box has text.
                strWriteBuff.Append((X0 - Val(.TextBox15.Text)) & " " & Y0 & " " & (X00 - Val(.TextBox15.Text)) & " " & Y00 & vbCrLf)
            End If

            'シリンダー縦線(左)
            strWriteBuff.Append(X0 & " " & Y0 & " " & X00 & " " & Y00 & vbCrLf)

            'シリンダー縦線(右)
            strWriteBuff.Append(X1 & " " & Y1 & " " & X10 & " " & Y10 & vbCrLf)

            'シリンダー縦線(右)
            If .TextBox14.Text <> "" Then
                strWriteBuff.Append((X1 + Val(.TextBox14.Text)) & " " & Y1 & " " & (X10 + Val(.TextBox14.Text)) & " " & Y10 & vbCrLf)
            End If

            'シリンダー下線、横線
            strWriteBuff.Append(X20 & " " & Y2 & " " & X3 & " " & Y3 & vbCrLf)
            'シリンダー上線、横線
            strWriteBuff.Append(X2 & " " & Y20 & " " & X30 & " " & Y30 & vbCrLf)

            ' Switching the layer here puts the optional extension line below on ComboBox20's
            ' layer, while the lines above use ComboBox21's.
            If .ComboBox20.SelectedIndex <> -1 Then
                strWriteBuff.Append("ly" & StrConv(Hex(.ComboBox20.SelectedIndex), vbLowerCase, 0) & vbCrLf)
            End If


            If .CheckBox11.Checked Then
                strWriteBuff.Append("lt" & .ComboBox11.SelectedIndex + 1 & vbCrLf)
                strWriteBuff.Append("lc" & .ComboBox12.SelectedIndex + 1 & vbCrLf)
                ' The extension passes both tips by dblNobashi, and an empty tip box counts as 0.
                ' Example: X00 = 0, X10 = 2000, both tip boxes 50 and dblNobashi = 100 give -150
                ' to 2150. Y00 and Y10 come from different points, so the line slopes if they
                ' differ.
                strWriteBuff.Append((X00 - Val(.TextBox15.Text) - dblNobashi) & " " & Y00 & " " & (X10 + Val(.TextBox14.Text) + dblNobashi) & " " & Y10 & vbCrLf)
            End If

        End With
    End Sub

    ''' <summary>
    ''' ComboBox8 stays enabled while CheckBox1 or CheckBox2 is checked. Clearing both disables it
    ''' and resets its selection to -1, so no earlier choice remains.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        '穴記号依存
        If Me.CheckBox1.Checked = True Or Me.CheckBox2.Checked = True Then
            Me.ComboBox8.Enabled = True
        Else
            Me.ComboBox8.Enabled = False
            Me.ComboBox8.SelectedIndex = -1
        End If
    End Sub
    ''' <summary>
    ''' The same rule as CheckBox1's handler, so the result does not depend on which box changed
    ''' last.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If Me.CheckBox1.Checked = True Or Me.CheckBox2.Checked = True Then
            Me.ComboBox8.Enabled = True
        Else
            Me.ComboBox8.Enabled = False
            Me.ComboBox8.SelectedIndex = -1
        End If
    End Sub

    Private Sub TextBox16_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox16.TextChanged
        ' ComboBox9 follows TextBox16 only while CheckBox3 is enabled; otherwise it stays disabled.
        If Me.CheckBox3.Enabled = True Then
            If Me.TextBox16.Text <> "" Then
                Me.ComboBox9.Enabled = True
            Else
                Me.ComboBox9.Enabled = False
            End If
        Else
            Me.ComboBox9.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' CheckBox9, 12 and 14 behave as one exclusive group, and 10, 13 and 15 as another. ComboBox10
    ''' is disabled only when both CheckBox9 and CheckBox10 are clear. Unchecking a sibling raises
    ''' that sibling's handler, but those handlers act only when the box becomes checked, so nothing
    ''' loops.
    ''' </summary>
    Private Sub CheckBox9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox9.CheckedChanged
        If Me.CheckBox9.Checked = True Then
            Me.ComboBox10.Enabled = True
            Me.CheckBox12.Checked = False
            Me.CheckBox14.Checked = False
        ElseIf Me.CheckBox10.Checked = False Then
            Me.ComboBox10.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Clearing CheckBox9 here raises its handler, which disables ComboBox10 if CheckBox10 is also
    ''' clear.
    ''' </summary>
    Private Sub CheckBox12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox12.CheckedChanged
        If Me.CheckBox12.Checked = True Then
            Me.CheckBox9.Checked = False
            Me.CheckBox14.Checked = False
        End If
    End Sub

    Private Sub CheckBox14_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox14.CheckedChanged
        If Me.CheckBox14.Checked = True Then
            Me.CheckBox9.Checked = False
            Me.CheckBox12.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Mirrors CheckBox9's handler for the second group; ComboBox10 stays enabled while CheckBox9
    ''' is still checked.
    ''' </summary>
    Private Sub CheckBox10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox10.CheckedChanged
        If Me.CheckBox10.Checked = True Then
            Me.ComboBox10.Enabled = True
            Me.CheckBox13.Checked = False
            Me.CheckBox15.Checked = False
        ElseIf Me.CheckBox9.Checked = False Then
            Me.ComboBox10.Enabled = False
        End If
    End Sub

    Private Sub CheckBox13_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox13.CheckedChanged
        If Me.CheckBox13.Checked = True Then
            Me.CheckBox10.Checked = False
            Me.CheckBox15.Checked = False
        End If
    End Sub

    Private Sub CheckBox15_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox15.CheckedChanged
        If Me.CheckBox15.Checked = True Then
            Me.CheckBox10.Checked = False
            Me.CheckBox13.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Appends to Buraket_Coordinates the start, the interior points 1000 apart centred between the
    ''' ends, and then the end. A length of 1000 or less, or a negative length, adds only the start
    ''' and the end.
    ''' </summary>
    Private Function Allocation(ByVal dblStart_X1 As Double, ByVal dblStart_Y1 As Double, ByVal dblEnd_X1 As Double, ByVal dblEnd_Y1 As Double) As Boolean
        'バレット穴の配置指標をだす

        Dim dblPos As Double
        Dim dblInterval_X As Double = 1000

        Dim intCount As Integer
        Dim dblMargin As Double

        Dim base_Dist As Double     '開始始点から始点までの距離

        base_Dist = dblEnd_X1 - dblStart_X1     ' X 軸

        ' Int rounds down, so 3500 / 1000 gives 3. This count equals the number of interior points
        ' produced later.
        intCount = Int(base_Dist / dblInterval_X)

        ' A length of 1000 or less has no point between the ends, so dblMargin is not needed.
        If base_Dist <= dblInterval_X Then
            'バレット一個もない
        Else
            ' Worked example: start 0 and end 3500 give intCount = 3, so dblMargin =
            ' (3500 - 1000 * 2) / 2 = 750. The points become 0, 750, 1750, 2750 and 3500, with 750
            ' of margin at each end.
            dblMargin = (base_Dist - dblInterval_X * (intCount - 1)) / 2
        End If

        Buraket_Coordinates.Add(dblStart_X1)

        If base_Dist > dblInterval_X Then
            ' Because intCount is the length divided by 1000 rounded down, the margin always lies
            ' from 500 up to but not including 1000. A length of 2000 gives margin 500 and points
            ' 500 and 1500.
            Buraket_Coordinates.Add(dblStart_X1 + dblMargin)

            ' The loop counter is not used; the loop stops at Exit For once the next point would
            ' pass the end, so the last interior point is the end minus the margin. Index 1 is the
            ' margin point only if the list was empty before the call.
            For dblPos = Buraket_Coordinates(1) To dblEnd_X1 Step dblInterval_X
                If Buraket_Coordinates(Buraket_Coordinates.Count - 1) + dblInterval_X > dblEnd_X1 Then
                    Exit For
                End If
                Buraket_Coordinates.Add((Buraket_Coordinates(Buraket_Coordinates.Count - 1) + dblInterval_X))
            Next
        End If

        ' The end is always added, so start 0 and end 0 give the list 0, 0.
        Buraket_Coordinates.Add(dblEnd_X1)

    End Function

    ''' <summary>
    ''' Writes each template line and arc shifted by (dbl_X + dblOffSetX, dbl_Y + dblOffSetY), then
    ''' rotated by dbl_Kakudo about (dbl_X, dbl_Y) without the offsets. A zero intLineType or
    ''' intLineColor keeps each entity's own value; a non-zero value replaces it.
    ''' </summary>
    Private Sub Element_Data_Set(ByVal Data As jwc_tenp_read, ByVal dbl_X As Double, ByVal dbl_Y As Double, ByVal dbl_Kakudo As Double, Optional ByVal dblOffSetX As Double = 0, Optional ByVal dblOffSetY As Double = 0, Optional ByVal intLineType As Integer = 0, Optional ByVal intLineColor As Integer = 0)

        'データの貼り込み

        Dim i As Integer
        Dim dblTempKatamuki As Double

        Dim dblTempX1 As Double
        Dim dblTempX2 As Double
        Dim dblTempY1 As Double
        Dim dblTempY2 As Double


        Dim flg_Sen_LColor As String
        Dim flg_Sen_LType As String

        ' Empty flags make the first entity always write its colour and type. Both loops share the
        ' flags, so the first arc writes settings only if they differ from the last line's.
        flg_Sen_LColor = ""
        flg_Sen_LType = ""

        ' A type above 2 is written once up front. Values 1 and 2 still replace the template types
        ' inside the loops.
        If intLineType > 2 Then
            strWriteBuff.Append("lt" & intLineType & vbCrLf)
        End If

        With Data
            '線データの出力
            For i = 1 To UBound(.JwcTempData.SudtSen)
                ' The loops start at index 1, so element 0 is never output and an upper bound of 0
                ' writes nothing.
                dblTempX1 = .JwcTempData.SudtSen(i).dblX1 + dbl_X + dblOffSetX
                dblTempY1 = .JwcTempData.SudtSen(i).dblY1 + dbl_Y + dblOffSetY
                dblTempX2 = .JwcTempData.SudtSen(i).dblX2 + dbl_X + dblOffSetX
                dblTempY2 = .JwcTempData.SudtSen(i).dblY2 + dbl_Y + dblOffSetY

                '角度調整
                Rotation.MojiRotation(dbl_X, dbl_Y, dblTempX1, dblTempY1, dbl_Kakudo)
                ' Both ends get the same centre and angle, so the offsets move the shape before it
                ' turns.
                Rotation.MojiRotation(dbl_X, dbl_Y, dblTempX2, dblTempY2, dbl_Kakudo)

                '線の設定----
                If flg_Sen_LColor <> CStr(.JwcTempData.SudtSen(i).shtPenColor) Then
                    flg_Sen_LColor = CStr(.JwcTempData.SudtSen(i).shtPenColor)
                    ' The flag tracks the template's colour, so an override colour is written
                    ' again each time the template colour changes.
                    If intLineColor = 0 Then
                        strWriteBuff.Append("lc" & flg_Sen_LColor & vbCrLf)
                    Else
                        strWriteBuff.Append("lc" & intLineColor & vbCrLf)
                    End If

                End If
                If flg_Sen_LType <> CStr(.JwcTempData.SudtSen(i).shtType) Then
                    flg_Sen_LType = CStr(.JwcTempData.SudtSen(i).shtType)
                    If intLineType = 0 Then
                        strWriteBuff.Append("lt" & flg_Sen_LType & vbCrLf)
                    Else
                        strWriteBuff.Append("lt" & intLineType & vbCrLf)
                    End If
                End If

                'ここまで線
                strWriteBuff.Append(dblTempX1 & " " & dblTempY1 & " " & dblTempX2 & " " & dblTempY2 & vbCrLf)
            Next

            '円弧出力
            If UBound(.JwcTempData.SudtEnko) <> 0 Then
                '円弧データの出力
                For i = 1 To UBound(.JwcTempData.SudtEnko)
                    ' Only the arc centre is moved and rotated; the radius is written unchanged.
                    dblTempX1 = .JwcTempData.SudtEnko(i).dblX1 + dbl_X + dblOffSetX
                    dblTempY1 = .JwcTempData.SudtEnko(i).dblY1 + dbl_Y + dblOffSetY
                    ' The centre rotation does not turn the arc itself, so the placement angle is
                    ' added to the arc's own tilt.
                    dblTempKatamuki = .JwcTempData.SudtEnko(i).dblKatamuki + dbl_Kakudo

                    '角度調整
                    Rotation.MojiRotation(dbl_X, dbl_Y, dblTempX1, dblTempY1, dbl_Kakudo)

                    '円弧設定---
                    If flg_Sen_LColor <> CStr(.JwcTempData.SudtEnko(i).shtPenColor) Then
                        flg_Sen_LColor = CStr(.JwcTempData.SudtEnko(i).shtPenColor)
                        If intLineColor = 0 Then
                            strWriteBuff.Append("lc" & flg_Sen_LColor & vbCrLf)
                        Else
                            strWriteBuff.Append("lc" & intLineColor & vbCrLf)
                        End If
                    End If

                    If flg_Sen_LType <> CStr(.JwcTempData.SudtEnko(i).shtType) Then
                        flg_Sen_LType = CStr(.JwcTempData.SudtEnko(i).shtType)
                        If intLineType = 0 Then
                            strWriteBuff.Append("lt" & flg_Sen_LType & vbCrLf)
                        Else
                            strWriteBuff.Append("lt" & intLineType & vbCrLf)
                        End If

                    End If
                    '円弧設定

                    strWriteBuff.Append("ci " & dblTempX1 & " " & dblTempY1 & " " & .JwcTempData.SudtEnko(i).dblHankei)
                    ' A bytZenenFlag of 1 writes only the centre and radius. Any other value adds
                    ' the start and end angles, dblHenpei and the rotated tilt.
                    If .JwcTempData.SudtEnko(i).bytZenenFlag = 1 Then
                        strWriteBuff.Append(vbCrLf)
                    Else
                        strWriteBuff.Append(" " & .JwcTempData.SudtEnko(i).dblS_kaku & " " & .JwcTempData.SudtEnko(i).dblE_kaku _
                                                                                            & " " & .JwcTempData.SudtEnko(i).dblHenpei & " " & dblTempKatamuki & vbCrLf)
                    End If
                Next
            End If
        End With

    End Sub
    'ありきのワークファイルを持ってくる。
    Private Sub Load_Setting()
        ' The file must hold one value per line: 13 text-box values, then 12 combo-box indices, in
        ' exactly this order. Strings assigned to SelectedIndex are converted implicitly. A
        ' non-number, an out-of-range index or an early end of file throws, the general handler
        ' shows the message, and fields loaded before the failure keep their new values.
        Dim Data1 As String     '読込み文字
        Dim intFileNo As Integer
        '各要素のデータファイルデータ読み込み

        intFileNo = FreeFile()
        Try
            ' The path is FM2.strFoldName, then FM2.strFileName, then ".dat". LockWrite keeps
            ' others from writing the file while it is open.
            FileOpen(intFileNo, FM2.strFoldName & FM2.strFileName & ".dat", OpenMode.Input, OpenAccess.Read, OpenShare.LockWrite)

            Data1 = LineInput(intFileNo)
            TextBox1.Text = Data1
            Data1 = LineInput(intFileNo)
            TextBox2.Text = Data1
            Data1 = LineInput(intFileNo)
            TextBox3.Text = Data1
            Data1 = LineInput(intFileNo)
            TextBox6.Text = Data1
            Data1 = LineInput(intFileNo)
            TextBox7.Text = Data1
            Data1 = LineInput(intFileNo)
            TextBox10.Text = Data1
            Data1 = LineInput(intFileNo)
            TextBox11.Text = Data1
            Data1 = LineInput(intFileNo)
            TextBox12.Text = Data1
            Data1 = LineInput(intFileNo)
            TextBox13.Text = Data1
            Data1 = LineInput(intFileNo)
            TextBox14.Text = Data1
            Data1 = LineInput(intFileNo)
            TextBox15.Text = Data1
            Data1 = LineInput(intFileNo)
            ' Assigning this text raises TextBox16_TextChanged, so ComboBox9's enabled state
            ' follows the loaded value before ComboBox9 gets its index.
            TextBox16.Text = Data1
            Data1 = LineInput(intFileNo)
            TextBox17.Text = Data1
            Data1 = LineInput(intFileNo)
            ComboBox1.SelectedIndex = Data1
            Data1 = LineInput(intFileNo)
            ComboBox2.SelectedIndex = Data1
            Data1 = LineInput(intFileNo)
            ComboBox3.SelectedIndex = Data1
            Data1 = LineInput(intFileNo)
            ComboBox4.SelectedIndex = Data1
            Data1 = LineInput(intFileNo)
            ComboBox5.SelectedIndex = Data1
            Data1 = LineInput(intFileNo)
            ComboBox6.SelectedIndex = Data1
            Data1 = LineInput(intFileNo)
            ComboBox7.SelectedIndex = Data1
            Data1 = LineInput(intFileNo)
            ComboBox8.SelectedIndex = Data1
            Data1 = LineInput(intFileNo)
            ComboBox9.SelectedIndex = Data1
            Data1 = LineInput(intFileNo)
            ComboBox10.SelectedIndex = Data1
            Data1 = LineInput(intFileNo)
            ComboBox11.SelectedIndex = Data1
            Data1 = LineInput(intFileNo)
            ComboBox12.SelectedIndex = Data1
        Catch Exp As System.IO.FileNotFoundException
            MessageBox.Show("初期設定ファイル 【 " & FM2.strFileName & ".dat 】 がありません。" & vbCrLf & vbCrLf & _
                            "【 " & FM2.strFileName & ".exe 】 と同じフォルダに【 " & FM2.strFileName & ".dat 】が必要です。", Me.Text, MessageBoxButtons.OK)
        Catch ex As System.Exception
            MessageBox.Show(ex.Message, Me.Text)    '読み込み失敗
        Finally
            ' FileClose with no argument closes every file opened through FileOpen, and it runs
            ' whether or not opening or reading failed.
            FileClose()
        End Try

    End Sub
End Class
