' Builds a line drawing of two panel outlines set side by side inside a rectangle, plus a
' direction mark and optional kick lines and handles, and appends it as text commands to the
' shared strWriteBuff. The first two characters of Label32 pick the frame widths, which are stored
' back into class fields and so carry over to later calls. Eight corner points are then computed
' once, and every branch draws from them. CheckBox8, CheckBox4 and strType_3 choose one of eight
' layouts; CheckBox5 adds kick lines and CheckBox3 calls MakeTotte. Lines go either straight into
' strWriteBuff or into a local buffer that is merged at the end only when strType_2 is "AL" or
' "F-".
Imports System
Imports Microsoft.Win32
Imports System.Text
Imports System.Drawing.Drawing2D


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes the rectangle from (dblX1, dblY1) to (dblX2, dblY2); strType_3 = "L" selects the
    ''' left-hand variants and any other value the right-hand ones, while strType_2 only decides
    ''' whether sbWrite2 is kept. Nothing is returned; all output goes to strWriteBuff, the kick and
    ''' panel colour fields, MakeTotte and CheckBox8.
    ''' </summary>
    Private Sub Calc_HikiSyouziPoint(ByVal dblX1 As Double, ByVal dblY1 As Double, ByVal dblX2 As Double, ByVal dblY2 As Double, ByVal strType_2 As String, ByVal strType_3 As String)

        Dim dblCenterX As Double
        Dim dblMarkLength As Double
        Dim dblMarkX1 As Double
        Dim dblMarkX2 As Double
        Dim dblArrowX1 As Double
        Dim dblArrowX2 As Double
        Dim dblMarkY As Double
        Dim dblArrowY As Double
        Dim dblArrowAngle As Double
        Dim dblArrowLength As Double
        Dim dblShita As Double

        ' arlX and arlY always hold eight points in the same order: 0 to 3 trace the left outline
        ' from its lower left corner up, across and down, and 4 to 7 trace the right outline the
        ' same way. Later code reads these fixed indexes, so the order of the Add calls must stay
        ' as it is.
        Dim arlX As New System.Collections.ArrayList
        Dim arlY As New System.Collections.ArrayList

        Dim dblWakuChu_X As Double
        Dim dblWaku_W As Double

        ' Collects lines that reach the output only if strType_2 is "AL" or "F-" at the end;
        ' otherwise everything appended here is dropped.
        Dim sbWrite2 As New System.Text.StringBuilder


        ' The two lengths are in drawing units. The angle is in degrees, converted to radians
        ' below.
        dblMarkLength = 400             '基準箇所の長さ
        dblArrowLength = 200
        dblArrowAngle = 20
        Dim strTemp As String
        ' Mid returns fewer characters when Label32 is shorter than two, so a short or empty label
        ' matches none of the cases below.
        strTemp = StrConv(Mid(Label32.Text, 1, 2), VbStrConv.Uppercase)

        ' Only the first two characters of Label32 are compared, in upper case. With no match, the
        ' frame widths keep their current values and dblShita stays 0.
        If strTemp = "AD" Then
            ' These assignments overwrite class fields, not locals, so the AD or F- widths stay in
            ' place after the call and are what the AW case keeps on a later call.
            dblLR_WakuMitsuke = dblAD_L_R_HirakiWaku
            dblShita = dblAD_U_L_HirakiWaku
            dblUp_WakuMitsuke = dblAD_U_L_HirakiWaku
        ElseIf strTemp = "AW" Then
            ' For AW the left/right and top widths are left as they are; only dblShita is set.
            dblLR_WakuMitsuke = dblLR_WakuMitsuke
            dblShita = dblLu_WakuMitsuke
            dblUp_WakuMitsuke = dblUp_WakuMitsuke
        ElseIf strTemp = "F-" Then
            dblLR_WakuMitsuke = dblFusumaWaku
            dblShita = dblFusumaWaku
            dblUp_WakuMitsuke = dblFusumaWaku
        End If

        'チェックボックスで、上枠はね出し寸法を入れるように変更2008/09/18
        If CheckBox5.Checked = True Then
            ' Val returns 0 for non-numeric text. dblShita then lifts the lower points and sets
            ' the height of every kick line, which is drawn at arlY(0) = dblY1 + dblShita.
            dblShita = Val(TextBox12.Text)
        End If

        ' Half the outer width, used to find the centre between the two outlines.
        dblWaku_W = (dblX2 - dblX1) / 2

        'アール組み上枠のVerUp
        arlX.Add(dblX1 + dblLR_WakuMitsuke)
        ' Example with X 0..1800, Y 0..2000, side width 30, top width 40, dblShita 20: points are
        ' (30,20), (30,1960), (885,1960), (885,20), (915,20), (915,1960), (1770,1960), (1770,20).
        ' The gap between points 3 and 4 equals the side width and is centred on x 900.
        arlY.Add(dblY1 + dblShita)
        arlX.Add(dblX1 + dblLR_WakuMitsuke)
        arlY.Add(dblY2 - dblUp_WakuMitsuke)
        dblWakuChu_X = dblX1 + dblWaku_W
        arlX.Add(dblWakuChu_X - dblLR_WakuMitsuke / 2)
        arlY.Add(dblY2 - dblUp_WakuMitsuke)
        arlX.Add(dblWakuChu_X - dblLR_WakuMitsuke / 2)
        arlY.Add(dblY1 + dblShita)
        arlX.Add(dblWakuChu_X + dblLR_WakuMitsuke / 2)
        arlY.Add(dblY1 + dblShita)
        arlX.Add(dblWakuChu_X + dblLR_WakuMitsuke / 2)
        arlY.Add(dblY2 - dblUp_WakuMitsuke)
        arlX.Add(dblX2 - dblLR_WakuMitsuke)
        arlY.Add(dblY2 - dblUp_WakuMitsuke)
        arlX.Add(dblX2 - dblLR_WakuMitsuke)
        arlY.Add(dblY1 + dblShita)

        '基準巾計算
        dblCenterX = arlX(3) + dblLR_WakuMitsuke / 2
        ' dblCenterX is the frame centre X, because arlX(3) + LR/2 equals dblWakuChu_X. The mark
        ' is 400 long and centred on it: centre 900 gives dblMarkX1 = 700 and dblMarkX2 = 1100.
        dblMarkX1 = dblCenterX - dblMarkLength / 2
        dblMarkX2 = dblCenterX + dblMarkLength / 2
        ' The mark sits 40% of the height above dblY1. For Y 0..2000, dblMarkY = 800.
        dblMarkY = dblY1 + (dblY2 - dblY1) / 2 * 0.8
        ' The diagonal is 200 long at 20 degrees. It rises by about 68.4 and runs in by about
        ' 187.9. From dblMarkX1 = 700 at y 800 it ends near (887.9, 868.4), or mirrored from
        ' dblMarkX2 near 912.1.
        dblArrowY = dblMarkY + dblArrowLength * Math.Sin(dblArrowAngle * Math.PI / 180)
        dblArrowX1 = dblMarkX1 + dblArrowLength * Math.Cos(dblArrowAngle * Math.PI / 180)
        dblArrowX2 = dblMarkX2 - dblArrowLength * Math.Cos(dblArrowAngle * Math.PI / 180)

        'テキシマ上に
        strWriteBuff.Append("lt1" & vbCrLf)
        strWriteBuff.Append(Write_Line_Data(dblMarkX1, dblMarkY, dblMarkX2, dblMarkY))
        ' For "L" the diagonal leaves the left end of the mark, otherwise the mirrored diagonal
        ' leaves the right end.
        If strType_3 = "L" Then
            strWriteBuff.Append(Write_Line_Data(dblMarkX1, dblMarkY, dblArrowX1, dblArrowY))
        Else
            strWriteBuff.Append(Write_Line_Data(dblMarkX2, dblMarkY, dblArrowX2, dblArrowY))
        End If

        'DXF取り込み時の時は引き手画像と本体図の引き手を入れ替える 2009/0109
        If RadioButton26.Checked = True Or RadioButton27.Checked = True Then
            ' This sets the check box on the form itself, and nothing in this method clears it, so
            ' CheckBox8 stays checked after the call.
            Me.CheckBox8.Checked = True
        End If

        ' The outer choice is CheckBox8, then CheckBox4, then strType_3. Each of the eight leaves
        ' draws inner edges, outline segments and either kick lines or bottom closing lines.
        Select Case CheckBox8.Checked
            Case True  '引手画像も入れる
                If (CheckBox4.Checked = True) Then  '把手を割り付ける

                    ' In this branch sbWrite2 opens with its own line type, lt2 for "L" and lt1
                    ' otherwise. The other branches write no lt command of their own into
                    ' sbWrite2.
                    If strType_3 = "L" Then 'テキシマ上に
                        sbWrite2.Append("lt2" & vbCrLf)
                    Else
                        sbWrite2.Append("lt1" & vbCrLf)
                    End If

                    sbWrite2.Append(Write_Line_Data(arlX(0), arlY(0), arlX(1), arlY(1)))
                    sbWrite2.Append(Write_Line_Data(arlX(1), arlY(1), arlX(2), arlY(2)))

                    If strType_3 = "L" Then
                        If RadioButton26.Checked = True Or RadioButton27.Checked = True Then  'DXF取り込み時はテキシマにする
                            strWriteBuff.Append("lt2" & vbCrLf)
                            strWriteBuff.Append(Write_Line_Data(dblX1, dblY1, dblX1, dblY2)) '左側引き手のライン
                            ' The short horizontal runs from the top of the X1 line rightwards by
                            ' the TextBox18 value; Val gives 0 for non-numeric text, which makes a
                            ' zero-length line.
                            strWriteBuff.Append(Write_Line_Data(dblX1, dblY2, dblX1 + Val(TextBox18.Text), dblY2))  '引手画像にちょい引き手
                        Else
                            sbWrite2.Append("lt1" & vbCrLf) '実線
                        End If

                        ' A full-height vertical at the inner edge of the left outline, drawn from
                        ' dblY1 to dblY2 rather than between the outline points.
                        strWriteBuff.Append(Write_Line_Data(arlX(2), dblY1, arlX(2), dblY2))  '左側引き手のライン ２に統一
                        sbWrite2.Append("lt1" & vbCrLf) '実線
                        '影片
                        sbWrite2.Append(Write_Line_Data(arlX(2), dblY1, arlX(2), dblY2))  '左側引き手のライン ２に統一
                        sbWrite2.Append(Write_Line_Data(arlX(4), arlY(4), arlX(5), arlY(5)))
                        sbWrite2.Append(Write_Line_Data(arlX(5), arlY(5), arlX(6), arlY(6)))
                        sbWrite2.Append(Write_Line_Data(arlX(6), arlY(6), arlX(7), arlY(7)))

                        If CheckBox5.Checked = True Then  '蹴こみありの場合
                            ' Kick lines are drawn in strKickColor, and the panel colour is
                            ' written back afterwards so that later lines return to
                            ' strTateguColor.
                            strWriteBuff.Append("lc" & strKickColor & vbCrLf)
                            strWriteBuff.Append("lt2" & vbCrLf)
                            strWriteBuff.Append(Write_Line_Data(dblX1, arlY(0), arlX(3), arlY(0)))
                            strWriteBuff.Append("lt1" & vbCrLf)
                            ' The solid part starts at the larger of arlX(3) and dblGakubuchiLx.
                            ' With arlX(3) = 885 and dblGakubuchiLx = 1000 it runs from 1000 to
                            ' dblX2; with dblGakubuchiLx = 500 it runs from 885.
                            If dblGakubuchiLx < arlX(3) Then
                                strWriteBuff.Append(Write_Line_Data(arlX(3), arlY(0), dblX2, arlY(0)))
                            Else
                                strWriteBuff.Append(Write_Line_Data(dblGakubuchiLx, arlY(0), dblX2, arlY(0)))
                            End If
                            strWriteBuff.Append("lc" & strTateguColor & vbCrLf)   '(建具の色)
                        Else
                            strWriteBuff.Append("lt2" & vbCrLf)
                            strWriteBuff.Append(Write_Line_Data(arlX(0), arlY(0), arlX(3), arlY(3)))
                            strWriteBuff.Append("lt1" & vbCrLf)
                            strWriteBuff.Append(Write_Line_Data(arlX(4), arlY(4), arlX(7), arlY(7)))
                        End If

                        ' For "L" the handle is placed at the right edge dblX2; the right-hand
                        ' variant places it at dblX1.
                        If CheckBox3.Checked = True Then MakeTotte(dblX2, dblY1, "L")

                    Else

                        sbWrite2.Append(Write_Line_Data(arlX(2), arlY(2), arlX(3), arlY(3)))

                        If RadioButton26.Checked = True Or RadioButton27.Checked = True Then  'DXF取り込み時はテキシマにする
                            strWriteBuff.Append("lt2" & vbCrLf)
                            strWriteBuff.Append(Write_Line_Data(dblX2, dblY1, dblX2, dblY2))  '直線引き手x2
                            strWriteBuff.Append(Write_Line_Data(dblX2, dblY2, dblX2 - Val(TextBox18.Text), dblY2))  '直線引手x2
                        Else
                            sbWrite2.Append("lt1" & vbCrLf) '実線
                        End If

                        strWriteBuff.Append(Write_Line_Data(arlX(4), dblY1, arlX(4), dblY2))
                        '影片
                        sbWrite2.Append("lt2" & vbCrLf)
                        sbWrite2.Append(Write_Line_Data(arlX(5), arlY(5), arlX(6), arlY(6)))
                        sbWrite2.Append(Write_Line_Data(arlX(6), arlY(6), arlX(7), arlY(7)))

                        If CheckBox5.Checked = True Then  '蹴こみありの場合
                            strWriteBuff.Append("lc" & strKickColor & vbCrLf)
                            strWriteBuff.Append("lt1" & vbCrLf)
                            ' The solid part ends at the smaller of dblGakubuchiRx and arlX(4).
                            ' With arlX(4) = 915 and dblGakubuchiRx = 700 it ends at 700.
                            If dblGakubuchiRx < arlX(4) Then
                                strWriteBuff.Append(Write_Line_Data(dblX1, arlY(0), dblGakubuchiRx, arlY(0)))
                            Else
                                strWriteBuff.Append(Write_Line_Data(dblX1, arlY(0), arlX(4), arlY(0)))
                            End If
                            strWriteBuff.Append("lt2" & vbCrLf)
                            ' The remaining part, from arlX(4) to dblX2, is always drawn in lt2
                            ' whatever dblGakubuchiRx is.
                            strWriteBuff.Append(Write_Line_Data(arlX(4), arlY(0), dblX2, arlY(0)))
                            strWriteBuff.Append("lc" & strTateguColor & vbCrLf)   '(建具の色)
                        Else
                            strWriteBuff.Append("lt1" & vbCrLf)
                            strWriteBuff.Append(Write_Line_Data(arlX(0), arlY(0), arlX(3), arlY(3)))
                            strWriteBuff.Append("lt2" & vbCrLf)
                            strWriteBuff.Append(Write_Line_Data(arlX(4), arlY(4), arlX(7), arlY(7)))
                        End If

                        If CheckBox3.Checked = True Then MakeTotte(dblX1, dblY1, "R")
                    End If

                Else
                    'アール組みには見えがくれ画像は入れなくした　09/01/09
                    sbWrite2.Append(Write_Line_Data(arlX(0), arlY(0), arlX(1), arlY(1)))
                    sbWrite2.Append(Write_Line_Data(arlX(1), arlY(1), arlX(2), arlY(2)))

                    ' Both sub-branches here draw the inner edge at full height into both buffers,
                    ' so it appears in the output twice when sbWrite2 is merged.
                    If strType_3 = "L" Then
                        strWriteBuff.Append(Write_Line_Data(arlX(2), dblY1, arlX(2), dblY2))
                        sbWrite2.Append(Write_Line_Data(arlX(2), dblY1, arlX(2), dblY2))
                        sbWrite2.Append(Write_Line_Data(arlX(4), arlY(4), arlX(5), arlY(5)))
                        sbWrite2.Append(Write_Line_Data(arlX(5), arlY(5), arlX(6), arlY(6)))
                        sbWrite2.Append(Write_Line_Data(arlX(6), arlY(6), arlX(7), arlY(7)))

                        If CheckBox5.Checked = True Then  '蹴こみありの場合
                            strWriteBuff.Append("lc" & strKickColor & vbCrLf)
                            ' These two kick segments carry no lt command, so they keep the line
                            ' type last written to strWriteBuff. They split at arlX(3) and
                            ' together span dblX1 to dblX2.
                            strWriteBuff.Append(Write_Line_Data(dblX1, arlY(0), arlX(3), arlY(0)))
                            strWriteBuff.Append(Write_Line_Data(arlX(3), arlY(0), dblX2, arlY(0)))
                            strWriteBuff.Append("lc" & strTateguColor & vbCrLf)   '(建具の色)
                        Else
                            '影片
                            sbWrite2.Append(Write_Line_Data(arlX(0), arlY(0), arlX(3), arlY(3)))
                            sbWrite2.Append(Write_Line_Data(arlX(4), arlY(4), arlX(7), arlY(7)))
                        End If

                        ' Without CheckBox4 the handle sits midway between the two outlines; with
                        ' the example points, (885 + 915) / 2 = 900.
                        If CheckBox3.Checked = True Then MakeTotte((arlX(3) + arlX(4)) / 2, dblY1, "L")
                    Else
                        sbWrite2.Append(Write_Line_Data(arlX(2), arlY(2), arlX(3), arlY(3)))
                        sbWrite2.Append(Write_Line_Data(arlX(4), dblY1, arlX(4), dblY2))
                        strWriteBuff.Append(Write_Line_Data(arlX(4), dblY1, arlX(4), dblY2))
                        sbWrite2.Append(Write_Line_Data(arlX(5), arlY(5), arlX(6), arlY(6)))
                        sbWrite2.Append(Write_Line_Data(arlX(6), arlY(6), arlX(7), arlY(7)))

                        If CheckBox5.Checked = True Then  '蹴こみありの場合
                            strWriteBuff.Append("lc" & strKickColor & vbCrLf)
                            strWriteBuff.Append("lt1" & vbCrLf)
                            strWriteBuff.Append(Write_Line_Data(dblX1, arlY(0), arlX(4), arlY(0)))
                            ' The first kick segment is written to both buffers, so the main
                            ' buffer holds it once or twice depending on strType_2.
                            sbWrite2.Append(Write_Line_Data(dblX1, arlY(0), arlX(4), arlY(0)))
                            strWriteBuff.Append(Write_Line_Data(arlX(4), arlY(0), dblX2, arlY(0)))
                            strWriteBuff.Append("lc" & strTateguColor & vbCrLf)   '(建具の色)
                        Else
                            sbWrite2.Append(Write_Line_Data(arlX(0), arlY(0), arlX(3), arlY(3)))
                            sbWrite2.Append(Write_Line_Data(arlX(4), arlY(4), arlX(7), arlY(7)))
                        End If

                        If CheckBox3.Checked = True Then MakeTotte((arlX(3) + arlX(4)) / 2, dblY1, "R")

                    End If

                End If

            Case Else
                ' Reached when CheckBox8 is unchecked, which is only possible when neither
                ' RadioButton26 nor RadioButton27 is checked.
                If (CheckBox4.Checked = True) Then  '把手を割り付ける
                    If strType_3 = "L" Then 'テキシマ短め
                        strWriteBuff.Append(Write_Line_Data(arlX(3), dblY1, arlX(3), dblY2))
                        sbWrite2.Append(Write_Line_Data(arlX(4), arlY(4), arlX(5), arlY(5)))
                        sbWrite2.Append(Write_Line_Data(arlX(5), arlY(5), arlX(6), arlY(6)))
                        sbWrite2.Append(Write_Line_Data(arlX(6), arlY(6), arlX(7), arlY(7)))

                        If CheckBox5.Checked = True Then
                            strWriteBuff.Append("lc" & strKickColor & vbCrLf) '(蹴こみの色)

                            strWriteBuff.Append("lt1" & vbCrLf)
                            ' arlX(4) minus the side width equals arlX(3), so this kick line
                            ' starts at the left edge of the gap; with the example points it runs
                            ' from 885 to dblX2 at height arlY(4).
                            strWriteBuff.Append(Write_Line_Data(arlX(4) - dblLR_WakuMitsuke, arlY(4), dblX2, arlY(7)))
                            strWriteBuff.Append("lc" & strTateguColor & vbCrLf)   '(建具の色)
                        Else
                            sbWrite2.Append(Write_Line_Data(arlX(4), arlY(4), arlX(7), arlY(7)))
                        End If

                        If CheckBox3.Checked = True Then MakeTotte(dblX2, dblY1, "L")

                    Else 'テキシマ短め
                        strWriteBuff.Append(Write_Line_Data(arlX(4), dblY1, arlX(4), dblY2))

                        sbWrite2.Append(Write_Line_Data(arlX(0), arlY(0), arlX(1), arlY(1)))
                        sbWrite2.Append(Write_Line_Data(arlX(1), arlY(1), arlX(2), arlY(2)))
                        sbWrite2.Append(Write_Line_Data(arlX(2), arlY(2), arlX(3), arlY(3)))

                        If CheckBox5.Checked = True Then  '蹴こみラインを追加する
                            strWriteBuff.Append("lc" & strKickColor & vbCrLf) '(蹴こみの色)

                            strWriteBuff.Append("lt1" & vbCrLf)
                            ' arlY(0) and arlY(3) are both dblY1 + dblShita, so this is a
                            ' horizontal kick line from dblX1 to the right edge of the gap.
                            strWriteBuff.Append(Write_Line_Data(dblX1, arlY(0), arlX(4), arlY(3)))
                            strWriteBuff.Append("lc" & strTateguColor & vbCrLf)   '(建具の色)
                        Else
                            sbWrite2.Append(Write_Line_Data(arlX(0), arlY(0), arlX(3), arlY(3)))
                        End If
                        If CheckBox3.Checked = True Then MakeTotte(dblX1, dblY1, "R")

                    End If

                Else 'テシクラなし テキシマ

                    ' Only the first two sides of the left outline are drawn here; which of the
                    ' others follow depends on strType_3 and CheckBox5.
                    sbWrite2.Append(Write_Line_Data(arlX(0), arlY(0), arlX(1), arlY(1)))
                    sbWrite2.Append(Write_Line_Data(arlX(1), arlY(1), arlX(2), arlY(2)))

                    If strType_3 = "L" Then 'テキシマデフォルト　見込み巾中央あり
                        '影片
                        sbWrite2.Append(Write_Line_Data(arlX(2), arlY(2), arlX(3), arlY(3)))
                        ' arlX(4) and arlX(5) are equal, so this is a full-height vertical at the
                        ' left edge of the right outline.
                        strWriteBuff.Append(Write_Line_Data(arlX(4), dblY1, arlX(5), dblY2))

                        If CheckBox5.Checked = True Then
                            '中央にラインを入れる場合は注意が必要です
                            strWriteBuff.Append("lc" & strKickColor & vbCrLf)
                            strWriteBuff.Append("lt1" & vbCrLf)
                            strWriteBuff.Append(Write_Line_Data(dblX1, arlY(0), dblX2, arlY(7) + dblLR_WakuMitsuke))
                            ' A short vertical at arlX(4), rising from the kick height by the side
                            ' width.
                            strWriteBuff.Append(Write_Line_Data(arlX(4), arlY(0), arlX(4), arlY(4) + dblLR_WakuMitsuke))

                        Else
                            sbWrite2.Append(Write_Line_Data(arlX(0), arlY(0), arlX(3), arlY(3)))
                            sbWrite2.Append(Write_Line_Data(arlX(4), arlY(4), arlX(7), arlY(7)))
                        End If

                        If CheckBox3.Checked = True Then MakeTotte(dblX2, dblY1, "L")
                    Else 'テキシマデフォルト（見込み中央あり）

                        ' arlX(2) and arlX(3) are equal, so this is a full-height vertical at the
                        ' right edge of the left outline, written to both buffers.
                        strWriteBuff.Append(Write_Line_Data(arlX(2), dblY1, arlX(3), dblY2))
                        sbWrite2.Append(Write_Line_Data(arlX(2), dblY1, arlX(3), dblY2))
                        strWriteBuff.Append(Write_Line_Data(arlX(4), arlY(4), arlX(5), arlY(5)))

                        '中央にラインを追加 (左側のY2を一本足りない点を追加する 2009.02.09)
                        If CheckBox5.Checked = True Then
                            strWriteBuff.Append("lc" & strKickColor & vbCrLf)
                            strWriteBuff.Append("lt1" & vbCrLf)
                            ' With CheckBox5 the bottoms of the outlines are replaced by these
                            ' kick lines, each ending one side width above the kick height.
                            strWriteBuff.Append(Write_Line_Data(arlX(3), arlY(3), arlX(7), arlY(7) + dblLR_WakuMitsuke))
                            strWriteBuff.Append(Write_Line_Data(dblX1, arlY(0), arlX(4), arlY(4) + dblLR_WakuMitsuke))
                        Else
                            sbWrite2.Append(Write_Line_Data(arlX(0), arlY(0), arlX(3), arlY(3)))
                            sbWrite2.Append(Write_Line_Data(arlX(4), arlY(4), arlX(7), arlY(7)))
                        End If

                        If CheckBox3.Checked = True Then MakeTotte(dblX1, dblY1, "R")

                    End If

                    ' As in the other branches, the panel colour is written back after the kick
                    ' colour.
                    strWriteBuff.Append("lc" & strTateguColor & vbCrLf)   '(建具の色)
                    ' These two sides of the right outline are added in both strType_3 cases of
                    ' this branch, after the colour has been restored.
                    sbWrite2.Append(Write_Line_Data(arlX(5), arlY(5), arlX(6), arlY(6)))
                    sbWrite2.Append(Write_Line_Data(arlX(6), arlY(6), arlX(7), arlY(7)))

                End If

        End Select

        ' The merge happens last, so sbWrite2 follows everything already in strWriteBuff,
        ' including the lines MakeTotte adds. For any other strType_2 its contents are discarded.
        If strType_2 = "AL" Or strType_2 = "F-" Then
            strWriteBuff.Append(sbWrite2)
        End If

    End Sub

End Class
