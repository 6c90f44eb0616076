' Builds drawing commands for rectangular panels and appends them as text lines to the shared
' strWriteBuff builder. Both routines check their two type codes, call CalcTateguPoint, and then
' read corner coordinates from the four shared ArrayLists. MakeForthHikitigai splits the first
' rectangle into two halves at its horizontal midpoint. MakeHiki loops over a counted number of
' rectangles and draws each one whole or split, depending on the radio buttons. Both emit an "lc"
' line with strTateguColor before a centre divider, so that field should be set beforehand.
Imports System.Text


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Parallel lists: entry i across X1, Y1, X2 and Y2 gives the opposite corners of one
    ''' rectangle, so all four must keep the same length.
    ''' </summary>
    Dim TateguZahyouX1 As New ArrayList
    Dim TateguZahyouY1 As New ArrayList
    Dim TateguZahyouX2 As New ArrayList
    Dim TateguZahyouY2 As New ArrayList
    Dim strTateguColor As String
    ''' <summary>
    ''' Each call here appends to this buffer, and nothing in these routines clears it.
    ''' </summary>
    Private strWriteBuff As New StringBuilder

    Friend WithEvents RadioButton15 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton14 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton17 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton16 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton27 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton26 As System.Windows.Forms.RadioButton
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown


    Private Sub MakeForthHikitigai(ByVal strType As String, ByVal strType_2 As String)
        Dim dblScX As Double
        Dim dblScY As Double

        ' An unknown code only shows a message box, and execution then continues with the bad
        ' value.
        Select Case strType
            Case "R"

            Case "M"

            Case Else
                MsgBox("MakeForthHikitigai.Error", MsgBoxStyle.Critical)

        End Select

        Select Case strType_2
            Case "AL"

            Case "F-"

            Case "O"

            Case Else
                MsgBox("MakeForthHikitigai.Error", MsgBoxStyle.Critical)

        End Select

        CalcTateguPoint(strType)

        ' Horizontal midpoint of the first rectangle: X1 = 0 and X2 = 1800 give 900, so the left
        ' half runs from (0, Y1) to (900, Y2).
        dblScX = (TateguZahyouX1.Item(0) + TateguZahyouX2.Item(0)) / 2
        dblScY = TateguZahyouY2.Item(0)

        ' The left half is passed with "S" and the right half with "N", and the two halves meet at
        ' dblScX.
        Calc_SyouziPoint(TateguZahyouX1.Item(0), TateguZahyouY1.Item(0), _
                         dblScX, _
                         dblScY, _
                         "S", strType_2, strType)
        Calc_SyouziPoint(dblScX, _
                         TateguZahyouY1.Item(0), _
                         TateguZahyouX2.Item(0), _
                         TateguZahyouY2.Item(0), _
                         "N", strType_2, strType)
        ' The colour line comes first so that the vertical divider at dblScX, from Y1 to Y2, is
        ' drawn in strTateguColor.
        strWriteBuff.Append("lc" & strTateguColor & vbCrLf)
        strWriteBuff.Append(Write_Line_Data(dblScX, _
                                            TateguZahyouY1.Item(0), _
                                            dblScX, _
                                            TateguZahyouY2.Item(0)))
        '4画法 中央
    End Sub


    Private Sub MakeHiki(ByVal strType As String, ByVal strType_2 As String)


        '寸法の鑑作成
        Dim i As Integer
        Dim iValue As Integer
        Dim strHantei As String

        strHantei = ""

        Select Case strType
            Case "R"

            Case "M"

            Case Else
                MsgBox("MakeHiki.Error", MsgBoxStyle.Critical)

        End Select

        Select Case strType_2
            Case "AL"

            Case "F-"

            Case "O"

            Case Else
                MsgBox("MakeHiki.Error", MsgBoxStyle.Critical)

        End Select

        ' The count is taken from NumericUpDown2 for "R" and from NumericUpDown1 otherwise, and
        ' Val's Double result is converted to Integer on assignment.
        If strType = "R" Then
            iValue = Val(NumericUpDown2.Value.ToString)
        Else
            iValue = Val(NumericUpDown1.Value.ToString)
        End If

        ' A zero count is raised to 1 so that at least the first rectangle is handled; the loop
        ' reads indices 0 to iValue-1, so the lists need that many entries.
        If iValue = 0 Then iValue = 1
        CalcTateguPoint(strType)

        ' Select Case True takes the first checked case in order. If 14 or 26 is checked without
        ' 16 or 17, or if none of the listed buttons is checked, strHantei stays empty and the
        ' loop draws nothing.
        Select Case True
            Case RadioButton14.Checked, _
                 RadioButton26.Checked
                Select Case True
                    Case RadioButton16.Checked
                        strHantei = "L"
                        '縦軸心左に有り
                    Case RadioButton17.Checked
                        strHantei = "R"
                        '縦軸心右に有り
                End Select
            Case RadioButton15.Checked, _
                 RadioButton27.Checked
                strHantei = "LR"
        End Select

        For i = 0 To iValue - 1
            Select Case strHantei
                Case "L", "R"
                    Calc_HikiSyouziPoint(TateguZahyouX1.Item(i), TateguZahyouY1.Item(i), _
                                         TateguZahyouX2.Item(i), TateguZahyouY2.Item(i), _
                                         strType_2, strHantei)
                ' Split case: X1 = 0 and X2 = 1200 give a left half from 0 to 600 drawn as "L", a
                ' right half from 600 to 1200 drawn as "R", and a divider at 600.
                Case "LR"
                    Calc_HikiSyouziPoint(TateguZahyouX1.Item(i), TateguZahyouY1.Item(i), _
                                         (TateguZahyouX1.Item(i) + TateguZahyouX2.Item(i)) / 2, _
                                         TateguZahyouY2.Item(i), _
                                         strType_2, "L")
                    Calc_HikiSyouziPoint((TateguZahyouX1.Item(i) + TateguZahyouX2.Item(i)) / 2, _
                                         TateguZahyouY1.Item(i), _
                                         TateguZahyouX2.Item(i), TateguZahyouY2.Item(i), _
                                         strType_2, "R")
                    strWriteBuff.Append("lt1" & vbCrLf)
                    strWriteBuff.Append("lc" & strTateguColor & vbCrLf)
                    strWriteBuff.Append(Write_Line_Data((TateguZahyouX1.Item(i) + TateguZahyouX2.Item(i)) / 2, _
                                                        TateguZahyouY1.Item(i), _
                                                        (TateguZahyouX1.Item(i) + TateguZahyouX2.Item(i)) / 2, _
                                                        TateguZahyouY2.Item(i)))

                    '間じめ柱の第
            End Select
        Next i

    End Sub


End Class
