' Builds drawing commands for a run of door or window leaves and appends them to strWriteBuff:
' hinged leaves with inset frame outlines and opening marks, fixed leaves that get only divider
' lines, and sliding leaves drawn through Calc_SyouziPoint. Each public-facing Make routine checks
' its two type codes, reads the leaf count from NumericUpDown2 for "R" or NumericUpDown1
' otherwise, and calls CalcTateguPoint before indexing TateguZahyouX1, TateguZahyouY1,
' TateguZahyouX2 and TateguZahyouY2. Drawing options come straight from the checkboxes, radio
' buttons and text boxes at call time. The frame-width fields are shared across calls, and
' Calc_HirakiSyouziPoint rewrites some of them.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' RadioButton9, RadioButton10 and RadioButton11 are tested in that order in
    ''' Calc_HirakiSyouziPoint; if none is checked, no frame outline and no opening mark are drawn
    ''' for the leaf.
    ''' </summary>
    Friend WithEvents RadioButton11 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton10 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' TextBox7 gives the split offset from X1 when RadioButton16 is checked and TextBox11 gives it
    ''' otherwise; both go through Val, so empty or non-numeric text puts the split at X1.
    ''' </summary>
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' CheckBox2 adds MakeCloser calls at the top corners and CheckBox3 adds MakeTotte calls,
    ''' except that a centre split always gets both MakeTotte calls.
    ''' </summary>
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' TextBox12 replaces the bottom frame offset only while CheckBox5 is checked.
    ''' </summary>
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' TextBox17 is added to the top Y of divider lines for the "M" type only; a zero or
    ''' non-numeric value leaves the dividers at the leaf height.
    ''' </summary>
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Only the first two characters of Label32, uppercased, are read, so "ad..." and "AD..." pick
    ''' the same frame widths.
    ''' </summary>
    Friend WithEvents Label32 As System.Windows.Forms.Label
    ''' <summary>
    ''' CheckBox7, or CheckBox6 together with type "R", makes MakeHikitigai draw only the first two
    ''' leaves.
    ''' </summary>
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Calc_HirakiSyouziPoint overwrites this field and dblUp_WakuMitsuke for the "AD" and "F-"
    ''' prefixes, so a later "AW" call uses whatever those branches last stored.
    ''' </summary>
    Dim dblLR_WakuMitsuke As Double ' 障子の左右

    Dim dblUp_WakuMitsuke As Double ' 障子の上 

    Dim dblLu_WakuMitsuke As Double ' 障子の下

    ''' <summary>
    ''' Under "AD" the first value sets both the top and bottom insets and the second sets the side
    ''' insets.
    ''' </summary>
    Dim dblAD_U_L_HirakiWaku As Double ' 上Ｌシ
    Dim dblAD_L_R_HirakiWaku As Double ' 下Ｒシ

    ''' <summary>
    ''' Under "F-" this single width is used for the sides, top and bottom alike.
    ''' </summary>
    Dim dblFusumaWaku As Double ' 片フラシの幅

    ''' <summary>
    ''' Colour written with "lc" before the bottom line of a frame, which is drawn with "lt1".
    ''' </summary>
    Dim strKickColor As String ' キック色


#Region " 開き戸 "

    ''' <summary>
    ''' Draws every hinged leaf of the selected run by passing each leaf's corner coordinates to
    ''' Calc_HirakiSyouziPoint.
    ''' </summary>
    Private Sub MakeHiraki(ByVal strType As String, ByVal strType_2 As String)

        Dim intLoop As Integer
        Dim intTateguNumber As Integer

        Select Case strType
            Case "R"
            Case "M"
            Case Else
                ' An unknown code only raises a message box; execution carries on with the unknown
                ' value.
                MsgBox("MakeHiraki.Error", MsgBoxStyle.Critical)
        End Select

        Select Case strType_2
            Case "AL"
            Case "F-"
            Case "O"
            Case Else
                MsgBox("MakeHiraki.Error", MsgBoxStyle.Critical)
        End Select

        If strType = "R" Then
            ' Val of the NumericUpDown text truncates to the integer count.
            intTateguNumber = Val(NumericUpDown2.Value.ToString)
        Else
            intTateguNumber = Val(NumericUpDown1.Value.ToString)
        End If
        ' A count of zero is raised to one, so at least the first leaf is always drawn.
        If intTateguNumber = 0 Then intTateguNumber = 1

        ' The coordinate lists read in the loop come from this call, so it has to come before the
        ' loop.
        CalcTateguPoint(strType)
        For intLoop = 0 To intTateguNumber - 1
            Calc_HirakiSyouziPoint(TateguZahyouX1.Item(intLoop), TateguZahyouY1.Item(intLoop), TateguZahyouX2.Item(intLoop), TateguZahyouY2.Item(intLoop), strType_2)
        Next


    End Sub

    ''' <summary>
    ''' Draws one opening from X1 to X2, with Y1 at the bottom and Y2 at the top. It is a single
    ''' leaf for RadioButton9 or a pair split at dblSplitX for RadioButton10 and RadioButton11,
    ''' and all output goes to strWriteBuff.
    ''' </summary>
    Private Sub Calc_HirakiSyouziPoint(ByVal dblX1 As Double, ByVal dblY1 As Double, ByVal dblX2 As Double, ByVal dblY2 As Double, ByVal strType_2 As String)

        Dim objWaku_X As New ArrayList
        Dim objWaku_Y As New ArrayList
        Dim dblSplitX As Double
        Dim dblShita As Double
        Dim dblCenterY As Double

        ' Any other prefix assigns nothing here, so dblShita stays 0 and the side and top insets
        ' keep their previous values.
        Select Case StrConv(Strings.Mid(Label32.Text, 1, 2), VbStrConv.Uppercase)
            Case "AD"
                dblLR_WakuMitsuke = dblAD_L_R_HirakiWaku
                dblShita = dblAD_U_L_HirakiWaku
                dblUp_WakuMitsuke = dblAD_U_L_HirakiWaku
            Case "AW"
                dblLR_WakuMitsuke = dblLR_WakuMitsuke
                dblShita = dblLu_WakuMitsuke
                dblUp_WakuMitsuke = dblUp_WakuMitsuke
            Case "F-"
                dblLR_WakuMitsuke = dblFusumaWaku
                dblShita = dblFusumaWaku
                dblUp_WakuMitsuke = dblFusumaWaku
        End Select

        ' The override applies to every prefix, including "F-" and "O" where it positions the
        ' bottom line.
        If CheckBox5.Checked = True Then
            dblShita = Val(TextBox12.Text)
        End If

        ' Midpoint height used as the apex of the opening marks, for example Y1 = 0 and Y2 = 2000
        ' give 1000.
        dblCenterY = (dblY2 + dblY1) / 2

        ' With RadioButton9 the split stays 0, which is harmless because that branch never reads
        ' it.
        Select Case True
            Case RadioButton10.Checked
                dblSplitX = (dblX1 + dblX2) / 2
            Case RadioButton11.Checked
                If RadioButton16.Checked = True Then
                    dblSplitX = dblX1 + Val(TextBox7.Text)
                Else
                    dblSplitX = dblX1 + Val(TextBox11.Text)
                End If
        End Select

        Select Case strType_2
            ' The points run bottom-left, top-left, top-right, bottom-right, inset by the frame
            ' widths. For example X1 = 0, X2 = 800, Y1 = 0, Y2 = 2000, sides and top 30 and bottom
            ' 40 give (30,40), (30,1970), (770,1970), (770,40).
            Case "AL"
                Select Case True
                    Case RadioButton9.Checked ' 共につく
                        objWaku_X.Add(dblX1 + dblLR_WakuMitsuke)
                        objWaku_Y.Add(dblY1 + dblShita)

                        objWaku_X.Add(dblX1 + dblLR_WakuMitsuke)
                        objWaku_Y.Add(dblY2 - dblUp_WakuMitsuke)

                        objWaku_X.Add(dblX2 - dblLR_WakuMitsuke)
                        objWaku_Y.Add(dblY2 - dblUp_WakuMitsuke)

                        objWaku_X.Add(dblX2 - dblLR_WakuMitsuke)
                        objWaku_Y.Add(dblY1 + dblShita)

                        ' Only the left, top and right sides are drawn here, leaving the bottom
                        ' open.
                        strWriteBuff.Append(Write_Line_Data(objWaku_X.Item(0), objWaku_Y.Item(0), objWaku_X.Item(1), objWaku_Y.Item(1)))
                        strWriteBuff.Append(Write_Line_Data(objWaku_X.Item(1), objWaku_Y.Item(1), objWaku_X.Item(2), objWaku_Y.Item(2)))
                        strWriteBuff.Append(Write_Line_Data(objWaku_X.Item(2), objWaku_Y.Item(2), objWaku_X.Item(3), objWaku_Y.Item(3)))
                        ' The bottom edge is drawn in the kick colour only when there is no manual
                        ' bottom offset; with CheckBox5 checked the frame stays open at the
                        ' bottom.
                        If CheckBox5.Checked = False Then
                            strWriteBuff.Append("lc" & strKickColor & vbCrLf)
                            strWriteBuff.Append("lt1" & vbCrLf)

                            strWriteBuff.Append(Write_Line_Data(objWaku_X.Item(0), objWaku_Y.Item(0), objWaku_X.Item(3), objWaku_Y.Item(3)))
                        End If

                    ' Two inset rectangles are built, each kept the side inset away from the
                    ' split. With a split at 400 and an inset of 30, the left one spans 30 to 370
                    ' and the right one spans 430 to 770; points 0 to 3 are the left leaf and
                    ' points 4 to 7 the right leaf.
                    Case RadioButton10.Checked, RadioButton11.Checked ' 芯 or 指定
                        objWaku_X.Add(dblX1 + dblLR_WakuMitsuke)
                        objWaku_Y.Add(dblY1 + dblShita)

                        objWaku_X.Add(dblX1 + dblLR_WakuMitsuke)
                        objWaku_Y.Add(dblY2 - dblUp_WakuMitsuke)

                        objWaku_X.Add(dblSplitX - dblLR_WakuMitsuke)
                        objWaku_Y.Add(dblY2 - dblUp_WakuMitsuke)

                        objWaku_X.Add(dblSplitX - dblLR_WakuMitsuke)
                        objWaku_Y.Add(dblY1 + dblShita)

                        objWaku_X.Add(dblSplitX + dblLR_WakuMitsuke)
                        objWaku_Y.Add(dblY1 + dblShita)

                        objWaku_X.Add(dblSplitX + dblLR_WakuMitsuke)
                        objWaku_Y.Add(dblY2 - dblUp_WakuMitsuke)

                        objWaku_X.Add(dblX2 - dblLR_WakuMitsuke)
                        objWaku_Y.Add(dblY2 - dblUp_WakuMitsuke)

                        objWaku_X.Add(dblX2 - dblLR_WakuMitsuke)
                        objWaku_Y.Add(dblY1 + dblShita)

                        strWriteBuff.Append(Write_Line_Data(objWaku_X.Item(0), objWaku_Y.Item(0), objWaku_X.Item(1), objWaku_Y.Item(1)))
                        strWriteBuff.Append(Write_Line_Data(objWaku_X.Item(1), objWaku_Y.Item(1), objWaku_X.Item(2), objWaku_Y.Item(2)))
                        strWriteBuff.Append(Write_Line_Data(objWaku_X.Item(2), objWaku_Y.Item(2), objWaku_X.Item(3), objWaku_Y.Item(3)))

                        strWriteBuff.Append(Write_Line_Data(objWaku_X.Item(4), objWaku_Y.Item(4), objWaku_X.Item(5), objWaku_Y.Item(5)))
                        strWriteBuff.Append(Write_Line_Data(objWaku_X.Item(5), objWaku_Y.Item(5), objWaku_X.Item(6), objWaku_Y.Item(6)))
                        strWriteBuff.Append(Write_Line_Data(objWaku_X.Item(6), objWaku_Y.Item(6), objWaku_X.Item(7), objWaku_Y.Item(7)))

                        ' Each leaf's bottom edge joins its own first and last point, so the gap
                        ' across the split stays open.
                        If CheckBox5.Checked = False Then
                            strWriteBuff.Append("lc" & strKickColor & vbCrLf)
                            strWriteBuff.Append("lt1" & vbCrLf)
                            strWriteBuff.Append(Write_Line_Data(objWaku_X.Item(0), objWaku_Y.Item(0), objWaku_X.Item(3), objWaku_Y.Item(3)))
                            strWriteBuff.Append(Write_Line_Data(objWaku_X.Item(4), objWaku_Y.Item(4), objWaku_X.Item(7), objWaku_Y.Item(7)))
                        End If
                End Select

            ' Here the rule is reversed: a full-width bottom line at Y1 + dblShita is drawn only
            ' when CheckBox5 is checked, and no frame outline is drawn.
            Case Else
                '  "F-", "O" ではヒタヒタにする必要がない

                If CheckBox5.Checked = True Then
                    strWriteBuff.Append("lc" & strKickColor & vbCrLf)
                    strWriteBuff.Append("lt1" & vbCrLf)

                    strWriteBuff.Append(Write_Line_Data(dblX1, dblY1 + dblShita, dblX2, dblY1 + dblShita))

                End If

        End Select

        ' These pen settings are appended before the opening-mark line records that follow and are
        ' left in effect when the method returns.
        strWriteBuff.Append("lc" & strTateguColor & vbCrLf)
        strWriteBuff.Append("lt5" & vbCrLf)

        Select Case True
            ' For a single leaf the two mark lines run from the corners of one side to the
            ' midpoint of the opposite side. With RadioButton16 they meet at (X1, dblCenterY), and
            ' with RadioButton17 they meet at (X2, dblCenterY).
            Case RadioButton9.Checked   ' 共につく

                Select Case True
                    Case RadioButton16.Checked ' 差し鴨居の左
                        strWriteBuff.Append(Write_Line_Data(dblX2, dblY2, dblX1, dblCenterY))
                        strWriteBuff.Append(Write_Line_Data(dblX2, dblY1, dblX1, dblCenterY))

                        If CheckBox2.Checked = True Then
                            MakeCloser(dblX1, dblY2, "L")
                        End If
                        If CheckBox3.Checked = True Then
                            MakeTotte(dblX2, dblY1, "L")
                        End If
                    ' This is the mirror of the RadioButton16 case; if neither radio button is
                    ' checked, no mark, closer or MakeTotte call is produced.
                    Case RadioButton17.Checked
                        strWriteBuff.Append(Write_Line_Data(dblX1, dblY2, dblX2, dblCenterY))
                        strWriteBuff.Append(Write_Line_Data(dblX1, dblY1, dblX2, dblCenterY))
                        If CheckBox2.Checked = True Then
                            MakeCloser(dblX2, dblY2, "R")
                        End If
                        If CheckBox3.Checked = True Then
                            MakeTotte(dblX1, dblY1, "R")
                        End If

                End Select

            Case RadioButton10.Checked, RadioButton11.Checked ' 芯 or 指定
                ' Both halves get a pair of lines from the split's top and bottom to the midpoint
                ' of their outer edge, so the two marks meet back to back at the split.
                strWriteBuff.Append(Write_Line_Data(dblSplitX, dblY2, dblX1, dblCenterY))
                strWriteBuff.Append(Write_Line_Data(dblSplitX, dblY1, dblX1, dblCenterY))
                strWriteBuff.Append(Write_Line_Data(dblSplitX, dblY2, dblX2, dblCenterY))
                strWriteBuff.Append(Write_Line_Data(dblSplitX, dblY1, dblX2, dblCenterY))
                ' A centre split puts closers at both top corners; a specified split puts one at
                ' the left or right corner according to RadioButton16.
                If CheckBox2.Checked = True Then
                    Select Case True
                        Case RadioButton10.Checked ' 芯
                            MakeCloser(dblX1, dblY2, "L")
                            MakeCloser(dblX2, dblY2, "R")
                        Case RadioButton16.Checked  ' 指定左
                            MakeCloser(dblX1, dblY2, "L")
                        Case Else ' 指定右
                            MakeCloser(dblX2, dblY2, "R")
                    End Select
                End If

                ' A specified split places one MakeTotte call at the split's bottom, and only when
                ' CheckBox3 is checked.
                If RadioButton11.Checked = True Then ' 指定との時
                    If CheckBox3.Checked = True Then ' とってつけたの時
                        If RadioButton16.Checked = True Then ' 指定左とってつけたの時
                            MakeTotte(dblSplitX, dblY1, "L")
                        Else
                            MakeTotte(dblSplitX, dblY1, "R")
                        End If
                    End If

                Else ' 芯との時
                    ' For a centre split both sides are placed at the split bottom whether or not
                    ' CheckBox3 is checked.
                    MakeTotte(dblSplitX, dblY1, "L") ' すべて
                    MakeTotte(dblSplitX, dblY1, "R") ' すべて
                End If

                ' The split itself is drawn last, as a thin full-height vertical at dblSplitX,
                ' after the pen is switched back to line type 1.
                strWriteBuff.Append("lc" & strTateguColor & vbCrLf)
                strWriteBuff.Append("lt1" & vbCrLf)

                strWriteBuff.Append(Write_Line_Data(dblSplitX, dblY1, dblSplitX, dblY2))

        End Select

    End Sub

#End Region

#Region " 片フラシ "

    ''' <summary>
    ''' Draws only the vertical divider lines between neighbouring fixed leaves; the leaves
    ''' themselves get no outline here.
    ''' </summary>
    Private Sub MakeFix(ByVal strType As String, ByVal strType_2 As String)

        Dim intLoop As Integer
        Dim intTateguNumber As Integer

        Select Case strType
            Case "R"
            Case "M"
            Case Else
                MsgBox("MakeFix.Error", MsgBoxStyle.Critical)
        End Select

        Select Case strType_2
            Case "AL"
            Case "F-"
            Case "O"
            Case Else
                MsgBox("MakeFix.Error", MsgBoxStyle.Critical)
        End Select

        ' Unlike MakeHiraki, a count of zero is not raised to one, so the loop does not run and
        ' nothing is appended.
        If strType = "R" Then
            intTateguNumber = Val(NumericUpDown2.Value.ToString)
        Else
            intTateguNumber = Val(NumericUpDown1.Value.ToString)
        End If

        CalcTateguPoint(strType)

        For intLoop = 0 To intTateguNumber - 1

            ' Index 0 is skipped because there is no previous leaf to divide from. Each later
            ' index draws two lines: one at the previous leaf's right edge and one at this leaf's
            ' left edge.
            Select Case intLoop
                Case 0, intTateguNumber

                Case Else
                    If strType = "R" Then
                        strWriteBuff.Append(Write_Line_Data(TateguZahyouX2.Item(intLoop - 1), TateguZahyouY1.Item(intLoop - 1), TateguZahyouX2.Item(intLoop - 1), TateguZahyouY2.Item(intLoop - 1)))
                        strWriteBuff.Append(Write_Line_Data(TateguZahyouX1.Item(intLoop), TateguZahyouY1.Item(intLoop), TateguZahyouX1.Item(intLoop), TateguZahyouY2.Item(intLoop)))
                    Else
                        ' For "M" the top of both lines is raised by the TextBox17 value. For
                        ' example a value of 50 with Y2 = 2000 ends the lines at 2050, and a
                        ' negative value shortens them.
                        If Val(TextBox17.Text) = 0 Then
                            strWriteBuff.Append(Write_Line_Data(TateguZahyouX2.Item(intLoop - 1), TateguZahyouY1.Item(intLoop - 1), TateguZahyouX2.Item(intLoop - 1), TateguZahyouY2.Item(intLoop - 1)))
                            strWriteBuff.Append(Write_Line_Data(TateguZahyouX1.Item(intLoop), TateguZahyouY1.Item(intLoop), TateguZahyouX1.Item(intLoop), TateguZahyouY2.Item(intLoop)))
                        Else
                            strWriteBuff.Append(Write_Line_Data(TateguZahyouX2.Item(intLoop - 1), TateguZahyouY1.Item(intLoop - 1), TateguZahyouX2.Item(intLoop - 1), TateguZahyouY2.Item(intLoop - 1) + Val(TextBox17.Text)))
                            strWriteBuff.Append(Write_Line_Data(TateguZahyouX1.Item(intLoop), TateguZahyouY1.Item(intLoop), TateguZahyouX1.Item(intLoop), TateguZahyouY2.Item(intLoop) + Val(TextBox17.Text)))
                        End If
                    End If
            End Select
        Next

    End Sub


#End Region

#Region " 引き込み "

    ''' <summary>
    ''' Draws the sliding leaves through Calc_SyouziPoint, then adds the same divider lines as
    ''' MakeFix between each leaf and the one before it.
    ''' </summary>
    Private Sub MakeHikitigai(ByVal strType As String, ByVal strType_2 As String)

        Dim intLoop As Integer
        Dim intTateguNumber As Integer

        Select Case strType
            Case "R"
            Case "M"
            Case Else
                MsgBox("MakeHikitigai.Error", MsgBoxStyle.Critical)
        End Select

        Select Case strType_2
            Case "AL"
            Case "F-"
            Case "O"
            Case Else
                MsgBox("MakeHikitigai.Error", MsgBoxStyle.Critical)
        End Select

        If strType = "R" Then
            intTateguNumber = Val(NumericUpDown2.Value.ToString)
        Else
            intTateguNumber = Val(NumericUpDown1.Value.ToString)
        End If

        CalcTateguPoint(strType)
        For intLoop = 0 To intTateguNumber - 1
            ' Under this condition the first leaf is passed "S", the second is passed "N", and any
            ' leaf from index 2 on gets no Calc_SyouziPoint call, though it still gets divider
            ' lines.
            If (strType = "R" And CheckBox6.Checked) Or CheckBox7.Checked = True Then
                Select Case intLoop
                    Case 0
                        Calc_SyouziPoint(TateguZahyouX1.Item(intLoop), TateguZahyouY1.Item(intLoop), TateguZahyouX2.Item(intLoop), TateguZahyouY2.Item(intLoop), "S", strType_2, strType)
                    Case 1
                        Calc_SyouziPoint(TateguZahyouX1.Item(intLoop), TateguZahyouY1.Item(intLoop), TateguZahyouX2.Item(intLoop), TateguZahyouY2.Item(intLoop), "N", strType_2, strType)
                End Select
            Else
                ' Otherwise every leaf is passed "S".
                Call Calc_SyouziPoint(TateguZahyouX1.Item(intLoop), TateguZahyouY1.Item(intLoop), TateguZahyouX2.Item(intLoop), TateguZahyouY2.Item(intLoop), "S", strType_2, strType)
            End If


            ' The divider logic repeats MakeFix, including the TextBox17 extension for "M" and the
            ' skipping of index 0.
            Select Case intLoop
                Case 0, intTateguNumber

                Case Else
                    If strType = "R" Then
                        strWriteBuff.Append(Write_Line_Data(TateguZahyouX2.Item(intLoop - 1), TateguZahyouY1.Item(intLoop - 1), TateguZahyouX2.Item(intLoop - 1), TateguZahyouY2.Item(intLoop - 1)))
                        strWriteBuff.Append(Write_Line_Data(TateguZahyouX1.Item(intLoop), TateguZahyouY1.Item(intLoop), TateguZahyouX1.Item(intLoop), TateguZahyouY2.Item(intLoop)))
                    Else
                        If Val(TextBox17.Text) = 0 Then
                            strWriteBuff.Append(Write_Line_Data(TateguZahyouX2.Item(intLoop - 1), TateguZahyouY1.Item(intLoop - 1), TateguZahyouX2.Item(intLoop - 1), TateguZahyouY2.Item(intLoop - 1)))
                            strWriteBuff.Append(Write_Line_Data(TateguZahyouX1.Item(intLoop), TateguZahyouY1.Item(intLoop), TateguZahyouX1.Item(intLoop), TateguZahyouY2.Item(intLoop)))
                        Else
                            strWriteBuff.Append(Write_Line_Data(TateguZahyouX2.Item(intLoop - 1), TateguZahyouY1.Item(intLoop - 1), TateguZahyouX2.Item(intLoop - 1), TateguZahyouY2.Item(intLoop - 1) + Val(TextBox17.Text)))
                            strWriteBuff.Append(Write_Line_Data(TateguZahyouX1.Item(intLoop), TateguZahyouY1.Item(intLoop), TateguZahyouX1.Item(intLoop), TateguZahyouY2.Item(intLoop) + Val(TextBox17.Text)))
                        End If
                    End If
            End Select


        Next


    End Sub

#End Region

End Class
