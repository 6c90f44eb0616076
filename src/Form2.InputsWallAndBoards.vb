' Turns the form's entries into drawing-command text. It validates the numeric fields and keeps
' two derived height values up to date. GetZahyou projects the header's picked points onto one
' horizontal row at the reference point's Y, sorted by X, and records the outer and inner indices
' of that row. MakeWall, MakeHabaki and MakeHokyou read those lists and append layer ("ly"),
' colour ("lc"), line-type ("lt") and coordinate lines to strWriteBuff. GetZahyou therefore has to
' run before the drawing routines, and before Data_Check if its three-point rule is to see the
' points.
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Supplies the reference line (two end points) and the reference point that GetZahyou measures
    ''' against and offsets from.
    ''' </summary>
    Private FM2 As New S_tenkaiClass

    ''' <summary>
    ''' Holds the header tables read here: strHp for the picked points, and strHcw, strHcd, strHs
    ''' and strDefGlay for sizing the label text.
    ''' </summary>
    Private jwc_Array As New jwc_tenp_read
    ''' <summary>
    ''' Every drawing routine appends command lines here; nothing in this class writes the buffer
    ''' out or clears it.
    ''' </summary>
    Private strWriteBuff As New Text.StringBuilder
    ''' <summary>
    ''' After GetZahyou, ZahyouX is sorted ascending and ZahyouY holds the same reference Y for
    ''' every entry, so pairing by index stays valid after the sort.
    ''' </summary>
    Private ZahyouX As New ArrayList
    Private ZahyouY As New ArrayList
    ''' <summary>
    ''' Receives the perpendicular value of the last header point in header order, not of the last
    ''' sorted point.
    ''' </summary>
    Private dblXhanare As Double
    ''' <summary>
    ''' Indices into the sorted ZahyouX: the outermost points (intMinValu, intMaxValu) and the ones
    ''' just inside them (the _2 fields), set by GetZahyou.
    ''' </summary>
    Private intMaxValu As Integer
    Private intMaxValu_2 As Integer
    Private intMinValu As Integer
    Private intMinValu_2 As Integer
    ''' <summary>
    ''' Subtracted at the bottom and added at the top of wall-centre lines in MakeWall, so those
    ''' lines overhang the wall height.
    ''' </summary>
    Private dblNobashi As Double
    ''' <summary>
    ''' Vertical distance below the point row at which MakeWall places the label text.
    ''' </summary>
    Private dblSakuzuMenHanare As Double
    ''' <summary>
    ''' Indices 0 to 25 are filled by Data_Check; intErrorNo holds the index of the failing message,
    ''' or 100 when the check passes.
    ''' </summary>
    Private strErrorStr(25) As String
    Private intErrorNo As Integer

    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox7 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox


    ''' <summary>
    ''' An empty field passes. Val reads only a leading number, so non-numeric text gives 0 and is
    ''' accepted; only negatives are refused.
    ''' </summary>
    Private Sub TextBox10_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBox10.Validating
        If TextBox10.Text <> "" Then
            If Val(TextBox10.Text) < 0 Then
                MsgBox("不正な値です。", MsgBoxStyle.Critical, Text)
                e.Cancel = True
            End If

        End If
    End Sub

    Private Sub TextBox13_TextChanged1(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox13.TextChanged

    End Sub

    ''' <summary>
    ''' Accepts 700 to 900 inclusive. Non-numeric text evaluates to 0 and is rejected. Setting
    ''' e.Cancel keeps focus in the box.
    ''' </summary>
    Private Sub TextBox13_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBox13.Validating
        If TextBox13.Text <> "" Then

            If (Val(TextBox13.Text) < 700) Or (Val(TextBox13.Text) > 900) Then
                MsgBox("手摺は700～900までの値しか受付けません。", MsgBoxStyle.Critical, Text)
                e.Cancel = True
            End If

        End If
    End Sub

    Private Sub TextBox17_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox17.TextChanged

    End Sub

    ''' <summary>
    ''' Accepts 60 to 300 inclusive; an empty field is allowed, and Data_Check later catches it when
    ''' that drawing is selected.
    ''' </summary>
    Private Sub TextBox17_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBox17.Validating
        If TextBox17.Text <> "" Then

            If (Val(TextBox17.Text) < 60) Or (Val(TextBox17.Text) > 300) Then
                MsgBox("巾木は60～300までの値しか受付けません。", MsgBoxStyle.Critical, Text)
                e.Cancel = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' Each edit of the ceiling-height field recomputes both derived heights; in this file only
    ''' TextBox1 and TextBox2 edits trigger that.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        HightCalc()
    End Sub
    ''' <summary>
    ''' Refuses values under 1800; an empty field passes here and is caught by Data_Check.
    ''' </summary>
    Private Sub TextBox1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBox1.Validating
        If TextBox1.Text <> "" Then
            If Val(TextBox1.Text) < 1800 Then
                MsgBox("天井高 1,800 未満は作図できません。", MsgBoxStyle.Critical, Text)
                e.Cancel = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Derives two clearances and flags each in red with a beep when it goes negative; Data_Check
    ''' later rejects negative values (errors 21 and 22).
    ''' </summary>
    Private Sub HightCalc()
        ' Floor height minus ceiling height plus beam level minus beam depth, e.g. 3000 - 2400 + 0
        ' - 700 = -100, which turns red and makes Data_Check fail with error 21.
        TextBox4.Text = Val(TextBox12.Text) - Val(TextBox1.Text) + Val(TextBox2.Text) - Val(TextBox3.Text)
        If Val(TextBox4.Text) < 0 Then
            TextBox4.ForeColor = Color.Red
            Beep()
        Else
            TextBox4.ForeColor = Color.FromKnownColor(KnownColor.WindowText)
        End If


        ' Ceiling height minus board bottom height minus board height, e.g. 2400 - 1800 - 700 =
        ' -100, which is negative and gives error 22 when CheckBox4 is selected.
        TextBox5.Text = Val(TextBox1.Text) - Val(TextBox11.Text) - Val(TextBox6.Text)
        If Val(TextBox5.Text) < 0 Then
            TextBox5.ForeColor = Color.Red
            Beep()
        Else
            TextBox5.ForeColor = Color.FromKnownColor(KnownColor.WindowText)
        End If

    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        HightCalc()
    End Sub



    Private Sub TextBox15_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox15.TextChanged

    End Sub

    ''' <summary>
    ''' Minimum 100; an empty field passes.
    ''' </summary>
    Private Sub TextBox15_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBox15.Validating
        If TextBox15.Text <> "" Then
            If Val(TextBox15.Text) < 100 Then
                MsgBox("不正な値です。", MsgBoxStyle.Critical, Text)
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub TextBox14_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox14.TextChanged

    End Sub

    ''' <summary>
    ''' Minimum 100; an empty field passes.
    ''' </summary>
    Private Sub TextBox14_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBox14.Validating
        If TextBox14.Text <> "" Then
            If Val(TextBox14.Text) < 100 Then
                MsgBox("不正な値です。", MsgBoxStyle.Critical, Text)
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' 必須項目が入力されているか
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Data_Check() As Boolean
        ' The messages are refilled on every call, and their indices are the values intErrorNo can
        ' take.
        strErrorStr(0) = "天井高が指定されていません。"
        strErrorStr(1) = "巾木Ｈが指定されていません。"
        strErrorStr(2) = "補強板下端Ｈが指定されていません。"
        strErrorStr(3) = "補強板Ｈが指定されていません。"
        strErrorStr(4) = "補強板Ｗが指定されていません。"
        strErrorStr(5) = "作図面の文字種が選択されていません。"
        strErrorStr(6) = "アイテムＨが指定されていません。"
        strErrorStr(7) = "壁芯線色が指定されていません。"
        strErrorStr(8) = "アイテムの種類が選択されていません。"
        strErrorStr(9) = "巾木色が選択されていません。"
        strErrorStr(10) = "補強板色が選択されていません。"
        strErrorStr(11) = "アイテム色が選択されていません。"
        strErrorStr(12) = "手摺色が選択されていません。"
        strErrorStr(13) = "手摺Ｈが指定されていません。"
        strErrorStr(14) = "手摺断面色が指定されていません。"
        strErrorStr(15) = "構造柱梁線色が指定されていません。"
        strErrorStr(16) = "構造柱梁線種が指定されていません。"
        strErrorStr(17) = "階高が指定されていません。"
        strErrorStr(18) = "梁レベルが指定されていません。"
        strErrorStr(19) = "梁成が指定されていません。"
        strErrorStr(20) = "天井高が指定されていません。"
        strErrorStr(21) = "梁が天井内に出ています。"
        strErrorStr(22) = "クーラー補強板上部が天井内入っています。"
        strErrorStr(23) = "処理が選択されていません。"
        strErrorStr(24) = "アイテム線種が選択されていません。"
        strErrorStr(25) = "指示点が３点なので、最近点、最遠点の両側を壁芯にして作図できません。"
        ' 99 marks "nothing selected". It becomes 100 as soon as any of CheckBox3 to CheckBox8 is
        ' checked.
        intErrorNo = 99

        ' Select Case True runs the first Case whose list contains a True, so one checked box is
        ' enough.
        Select Case True
            Case CheckBox3.Checked, CheckBox4.Checked, CheckBox5.Checked, CheckBox6.Checked, CheckBox7.Checked, CheckBox8.Checked
                intErrorNo = 100
        End Select

        If intErrorNo = 99 Then
            intErrorNo = 23
            Return False
        Else
            ' With both wall-centre options and exactly three points, MakeWall would get
            ' intMinValu_2 = intMaxValu_2 = 1 and a zero-length wall, so this combination is
            ' refused.
            If CheckBox1.Checked = True And CheckBox2.Checked = True Then
                If ZahyouX.Count = 3 Then
                    intErrorNo = 25
                    Return False
                End If
            End If
        End If

        ' Only the first checked box in the order 3, 8, 4, 5, 6, 7 has its fields validated; the
        ' others are not checked even if they are also ticked.
        Select Case True

            Case CheckBox3.Checked
                If TextBox1.Text = "" Then
                    intErrorNo = 0
                    Return False
                End If

                ' A font type is required only when label text has been entered.
                If Not TextBox16.Text = "" Then
                    If ComboBox9.SelectedIndex = -1 Then
                        intErrorNo = 5
                        ComboBox9.Focus()
                        Return False
                    End If
                End If

                If ComboBox8.Enabled = True Then
                    If ComboBox8.SelectedIndex = -1 Then
                        intErrorNo = 7
                        ComboBox8.Focus()
                        Return False
                    End If
                End If


            Case CheckBox8.Checked
                If TextBox17.Text = "" Then
                    intErrorNo = 1
                    TextBox17.Focus()
                    Return False
                End If

                If ComboBox7.Enabled = True Then
                    If ComboBox7.SelectedIndex = -1 Then
                        intErrorNo = 9
                        ComboBox7.Focus()
                        Return False
                    End If
                End If

            Case CheckBox4.Checked

                If TextBox11.Text = "" Then
                    intErrorNo = 2
                    TextBox11.Focus()
                    Return False
                End If
                If TextBox6.Text = "" Then
                    intErrorNo = 3
                    TextBox6.Focus()
                    Return False
                End If

                If TextBox7.Text = "" Then
                    intErrorNo = 4
                    TextBox7.Focus()
                    Return False
                End If

                If ComboBox2.Enabled = True Then
                    If ComboBox2.SelectedIndex = -1 Then
                        intErrorNo = 10
                        ComboBox2.Focus()
                        Return False
                    End If
                End If

                ' Relies on TextBox5 having been computed by HightCalc.
                If Val(TextBox5.Text) < 0 Then
                    intErrorNo = 22
                    TextBox6.Focus()
                    Return False
                End If

            Case CheckBox5.Checked

                If TextBox10.Text = "" Then
                    intErrorNo = 6
                    TextBox10.Focus()
                    Return False
                End If

                If Me.ComboBox13.SelectedIndex = -1 Then
                    intErrorNo = 8
                    Return False
                End If

                If ComboBox3.Enabled = True Then
                    If ComboBox3.SelectedIndex = -1 Then
                        intErrorNo = 11
                        ComboBox3.Focus()
                        Return False
                    End If
                End If

                If ComboBox14.Enabled = True Then
                    If ComboBox14.SelectedIndex = -1 Then
                        intErrorNo = 24
                        ComboBox14.Focus()
                        Return False
                    End If
                End If

            Case CheckBox6.Checked
                ' The colour and height checks run only while CheckBox6 is enabled; the
                ' section-colour check below runs either way.
                If CheckBox6.Enabled = True Then

                    If ComboBox4.SelectedIndex = -1 Then
                        intErrorNo = 12
                        ComboBox4.Focus()
                        Return False
                    End If

                    If TextBox13.Text = "" Then
                        intErrorNo = 13
                        TextBox13.Focus()
                        Return False
                    End If
                End If


                If CheckBox9.Checked = True Or CheckBox10.Checked = True Then
                    If ComboBox10.SelectedIndex = -1 Then
                        intErrorNo = 14
                        ComboBox10.Focus()
                        Return False
                    End If
                End If

            Case CheckBox7.Checked

                If ComboBox6.SelectedIndex = -1 Then
                    intErrorNo = 16
                    ComboBox6.Focus()
                    Return False
                End If

                If Me.ComboBox5.SelectedIndex = -1 Then
                    intErrorNo = 15
                    ComboBox5.Focus()
                    Return False
                End If

                If TextBox12.Text = "" Then
                    intErrorNo = 17
                    TextBox12.Focus()
                    Return False
                End If

                If TextBox2.Text = "" Then
                    intErrorNo = 18
                    TextBox2.Focus()
                    Return False
                End If

                If TextBox3.Text = "" Then
                    intErrorNo = 19
                    TextBox3.Focus()
                    Return False
                End If

                If TextBox1.Text = "" Then
                    intErrorNo = 20
                    TextBox1.Focus()
                    Return False
                End If

                ' Relies on TextBox4 having been computed by HightCalc.
                If Val(TextBox4.Text) < 0 Then
                    intErrorNo = 21
                    TextBox1.Focus()
                    Return False
                End If

        End Select


        ' On success intErrorNo stays 100.
        Return True
    End Function
    ''' <summary>
    ''' Each header point becomes an X equal to the reference point's X plus the point's
    ''' perpendicular value against the reference line. GetZahyou appends to ZahyouX and ZahyouY
    ''' without clearing them first.
    ''' </summary>
    Private Sub GetZahyou()
        Dim dblXw As Double

        Dim x1 As Double = FM2.dblReferenceLineX1
        Dim y1 As Double = FM2.dblReferenceLineY1
        Dim x2 As Double = FM2.dblReferenceLineX2
        Dim y2 As Double = FM2.dblReferenceLineY2
        Dim x3 As Double = FM2.dblReferencePointX
        Dim y3 As Double = FM2.dblReferencePointY

        ' Iterates the second dimension of strHp from 1, so column 0 is never read; rows 1 and 2
        ' supply the point's two coordinates.
        For intLoopCounter As Integer = 1 To UBound(jwc_Array.JwcTempData.SudtHeader.strHp, 2)

            dblXw = GetPerpendicular.GetPerpendicular(x1, y1, x2, y2, jwc_Array.JwcTempData.SudtHeader.strHp(1, intLoopCounter), jwc_Array.JwcTempData.SudtHeader.strHp(2, intLoopCounter))

            ' Only ZahyouX is sorted afterwards; this is sound because every ZahyouY entry is the
            ' same value.
            ZahyouX.Add(FM2.dblReferencePointX + dblXw)
            ZahyouY.Add(FM2.dblReferencePointY)
        Next

        '結果を戻します

        ZahyouX.Sort()


        ' For 4 points: intMaxValu=3, intMaxValu_2=2, intMinValu=0, intMinValu_2=1. For 2 points
        ' both pairs collapse to 1 and 0. With 0 or 1 points the indices keep their earlier
        ' values.
        Select Case ZahyouX.Count
            Case 2

                intMaxValu = ZahyouX.Count - 1
                intMaxValu_2 = ZahyouX.Count - 1
                intMinValu = 0
                intMinValu_2 = 0

            Case Is >= 3

                intMaxValu = ZahyouX.Count - 1
                intMaxValu_2 = ZahyouX.Count - 2
                intMinValu = 0
                intMinValu_2 = 1

        End Select
        ' Equals 0 when the header has no points, because the loop body never runs.
        dblXhanare = dblXw
    End Sub

    ''' <summary>
    ''' 手摺壁を作図する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MakeWall()
        ' Draws one vertical line per point, with height TextBox1. A line is drawn as a
        ' wall-centre line (type 5, ComboBox8 colour, extended by dblNobashi) or as a wall edge
        ' (type 1, ComboBox1 colour). For some cases two horizontal lines are then added, at the
        ' bottom and top, between intStart and intEnd.
        Dim blnSubData, blnMakeLine As Boolean
        Dim dblKabe As Double
        Dim dblX1, dblY1 As Double
        Dim intStart As Integer
        Dim intEnd As Integer

        If ComboBox15.SelectedIndex <> -1 Then
            ' The layer is written as lowercase hexadecimal, e.g. index 10 gives "lya".
            strWriteBuff.Append("ly" & StrConv(Hex(ComboBox15.SelectedIndex), VbStrConv.Lowercase, 0) & vbCrLf)
        End If

        ' In VB, + binds tighter than &, so index 2 yields "lc3".
        strWriteBuff.Append("lc" & ComboBox1.SelectedIndex + 1 & vbCrLf)
        ' TextBox1 is used as the wall height for every vertical line.
        dblKabe = Val(TextBox1.Text)


        Dim strCaseStr As String
        ' The Booleans become "True" or "False", and their "!"-joined pair selects the case below.
        Dim strOption1 As String = CheckBox1.Checked
        Dim strOption2 As String = CheckBox2.Checked

        For intLoopCounter As Integer = 0 To ZahyouX.Count - 1

            blnSubData = False
            Select Case ZahyouX.Count
                Case 0
                    MsgBox("指示点がありませんので処理を終了します。", MsgBoxStyle.Critical, Text)
                Case 1
                    If CheckBox1.Checked = True Or CheckBox2.Checked = True Then
                        blnSubData = True
                    Else
                        blnSubData = False
                    End If
                Case 2
                    ' With two points, "True!True" makes both lines wall-centre lines and draws no
                    ' horizontals. A single option marks only its own end. Only "False!False"
                    ' draws horizontals, from index 0 to 1.
                    strCaseStr = strOption1 & "!" & strOption2
                    Select Case strCaseStr
                        Case Is = "True!True"
                            blnSubData = True
                        Case Is = "False!True"


                            Select Case intLoopCounter
                                Case 0
                                    blnSubData = False
                                Case ZahyouX.Count - 1
                                    blnSubData = True
                            End Select


                        Case Is = "True!False"


                            Select Case intLoopCounter
                                Case ZahyouX.Count - 1
                                    blnSubData = False
                                Case 0
                                    blnSubData = True
                            End Select

                        Case Is = "False!False"

                            blnMakeLine = True
                            intStart = 0
                            intEnd = 1

                    End Select

                ' With more than two points, the horizontals run between the inner neighbours of
                ' any wall-centre ends. With 4 points and "True!True", points 0 and 3 are
                ' wall-centre lines and the horizontals span indices 1 to 2.
                Case Is > 2
                    strCaseStr = strOption1 & "!" & strOption2
                    Select Case strCaseStr
                        Case Is = "True!True"

                            Select Case intLoopCounter
                                Case intMaxValu, intMinValu
                                    blnSubData = True
                                Case Else
                                    blnSubData = False
                            End Select
                            intStart = intMinValu_2
                            intEnd = intMaxValu_2

                        Case Is = "False!True"

                            Select Case intLoopCounter
                                Case intMaxValu
                                    blnSubData = True
                                Case Else
                                    blnSubData = False
                            End Select
                            intStart = intMinValu
                            intEnd = intMaxValu_2

                        Case Is = "True!False"

                            Select Case intLoopCounter
                                Case intMinValu
                                    blnSubData = True
                                Case Else
                                    blnSubData = False
                            End Select
                            intStart = intMinValu_2
                            intEnd = intMaxValu

                        Case Is = "False!False"

                            blnSubData = False
                            intStart = intMinValu
                            intEnd = intMaxValu
                    End Select


                    ' The horizontal lines are drawn for every option pair once there are more
                    ' than two points.
                    blnMakeLine = True


            End Select

            If blnSubData = True Then
                strWriteBuff.Append("lt5" & vbCrLf)
                strWriteBuff.Append("lc" & ComboBox8.SelectedIndex + 1 & vbCrLf)
                ' Arithmetic is done before concatenation, so each line reads "x y-dblNobashi x
                ' y+dblKabe+dblNobashi".
                strWriteBuff.Append(ZahyouX(intLoopCounter) & " " & ZahyouY(intLoopCounter) - dblNobashi & " " & ZahyouX(intLoopCounter) & " " & ZahyouY(intLoopCounter) + dblKabe + dblNobashi & vbCrLf)
            Else
                strWriteBuff.Append("lt1" & vbCrLf)
                strWriteBuff.Append("lc" & ComboBox1.SelectedIndex + 1 & vbCrLf)
                strWriteBuff.Append(ZahyouX(intLoopCounter) & " " & ZahyouY(intLoopCounter) & " " & ZahyouX(intLoopCounter) & " " & ZahyouY(intLoopCounter) + dblKabe & vbCrLf)
            End If

        Next

        ' Two parallel lines: one along the point row and one at the wall height above it.
        If blnMakeLine Then


            strWriteBuff.Append("lt1" & vbCrLf)
            strWriteBuff.Append("lc" & ComboBox1.SelectedIndex + 1 & vbCrLf)
            strWriteBuff.Append(ZahyouX(intStart) & " " & ZahyouY(intStart) & " " & ZahyouX(intEnd) & " " & ZahyouY(intEnd) & vbCrLf)
            strWriteBuff.Append(ZahyouX(intStart) & " " & ZahyouY(intStart) + dblKabe & " " & ZahyouX(intEnd) & " " & ZahyouY(intEnd) + dblKabe & vbCrLf)

        End If

        If Not TextBox16.Text = "" Then
            strWriteBuff.Append("cc4" & vbCrLf)

            ' Midpoint between the first and last sorted X, e.g. 0 and 2700 give 1350.
            dblX1 = ZahyouX(0) + ((ZahyouX(ZahyouX.Count - 1) - ZahyouX(0)) / 2)
            dblY1 = ZahyouY(0) - dblSakuzuMenHanare


            Dim intMojiType As Integer = ComboBox9.SelectedIndex + 1
            With jwc_Array
                strWriteBuff.Append("cn" & intMojiType & vbCrLf)
                Dim dblMojiw As Double
                Dim dblUnderLine As Double

                dblMojiw = Moji_Wide(TextBox16.Text, .JwcTempData.SudtHeader.strHcw(intMojiType), .JwcTempData.SudtHeader.strHcd(intMojiType))
                ' strDefGlay is parsed as a hexadecimal number, and the entry after it in strHs
                ' scales the text width.
                dblUnderLine = dblMojiw * Val(.JwcTempData.SudtHeader.strHs(CInt("&H" & .JwcTempData.SudtHeader.strDefGlay) + 1))
                ' Chr(34) writes a double quote before the text; no closing quote is appended.
                strWriteBuff.Append("ch " & dblX1 & " " & dblY1 & " " & dblUnderLine & " 0 " & Chr(34) & TextBox16.Text & vbCrLf)

            End With
        End If

    End Sub
    ''' <summary>
    ''' 巾木を作図する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MakeHabaki()

        ' Layer and colour lines are appended before the point-count check, so an early exit
        ' leaves them in the buffer without a segment.
        If ComboBox16.SelectedIndex <> -1 Then
            strWriteBuff.Append("ly" & StrConv(Hex(ComboBox16.SelectedIndex), VbStrConv.Lowercase, 0) & vbCrLf)
        End If
        strWriteBuff.Append("lc" & ComboBox7.SelectedIndex + 1 & vbCrLf)
        ' Uses only points 0 and 1, so the baseboard covers the first span only. With fewer than
        ' two points nothing is drawn.
        If ZahyouX.Count < 2 Then
            MsgBox("指示点が足りませんので処理を終了します。", MsgBoxStyle.Critical, Text)
            Exit Sub
        End If
        ' A single horizontal line at TextBox17 above the point row.
        strWriteBuff.Append(ZahyouX(0) & " " & ZahyouY(0) + Val(TextBox17.Text) & " " & ZahyouX(1) & " " & ZahyouY(1) + Val(TextBox17.Text) & vbCrLf)

    End Sub
    ''' <summary>
    ''' Draws a rectangle at the first point: width TextBox7, bottom at TextBox11 and height
    ''' TextBox6, with both diagonals. For example 600, 1800 and 300 give corners (0,1800) and
    ''' (600,2100). ZahyouX must not be empty, or the ArrayList indexer throws.
    ''' </summary>
    Private Sub MakeHokyou()
        Dim x1, y1, x2, y2 As Double

        x1 = ZahyouX(0)
        y1 = ZahyouY(0) + Val(TextBox11.Text)

        x2 = ZahyouX(0) + Val(TextBox7.Text)
        y2 = ZahyouY(0) + Val(TextBox11.Text) + Val(TextBox6.Text)

        If ComboBox17.SelectedIndex <> -1 Then
            strWriteBuff.Append("ly" & StrConv(Hex(ComboBox17.SelectedIndex), VbStrConv.Lowercase, 0) & vbCrLf)
        End If

        strWriteBuff.Append("lc" & ComboBox2.SelectedIndex + 1 & vbCrLf)
        strWriteBuff.Append("lt2" & vbCrLf)
        ' Six segments in all: the two diagonals first, then the four edges, all in line type 2.
        strWriteBuff.Append(My.Forms.Form1.Write_Line_Data(x1, y1, x2, y2))
        strWriteBuff.Append(My.Forms.Form1.Write_Line_Data(x1, y2, x2, y1))
        strWriteBuff.Append(My.Forms.Form1.Write_Line_Data(x1, y1, x1, y2))
        strWriteBuff.Append(My.Forms.Form1.Write_Line_Data(x1, y2, x2, y2))
        strWriteBuff.Append(My.Forms.Form1.Write_Line_Data(x2, y2, x2, y1))
        strWriteBuff.Append(My.Forms.Form1.Write_Line_Data(x1, y1, x2, y1))

    End Sub

    ''' <summary>
    ''' 文字列の図面上の幅：全角は文字幅、半角はその半分、文字の間ごとに間隔を足す
    ''' </summary>
    Private Function Moji_Wide(ByVal strMoji As String, ByVal dblMojiWide As Double, ByVal dblKankaku As Double) As Double
        ' For example, "AB漢" with character width 4 and spacing 1 gives 2 + 2 + 4 = 8, plus 1 × 2
        ' gaps = 10. An empty string returns 0.
        Dim dblWide As Double = 0

        For Each chrMoji As Char In strMoji
            ' Codes below U+0100 and the U+FF61 to U+FF9F block count as half-width.
            If AscW(chrMoji) < &H100 Or (AscW(chrMoji) >= &HFF61 And AscW(chrMoji) <= &HFF9F) Then
                dblWide = dblWide + dblMojiWide / 2     '半角
            Else
                dblWide = dblWide + dblMojiWide         '全角
            End If
        Next
        ' Len counts UTF-16 characters, so the number of gaps matches the number of loop steps
        ' minus one.
        If Len(strMoji) > 1 Then
            dblWide = dblWide + dblKankaku * (Len(strMoji) - 1)
        End If

        Return dblWide
    End Function

End Class
