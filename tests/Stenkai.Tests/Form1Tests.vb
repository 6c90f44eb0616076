' Mode 1 (Form1) run as Jw_cad runs it: the opening's two points 1200 and 3000 on the floor of the
' reference point (0, 0), the texts AW-1, FL+900 and 1800, a settings file filling the inputs, the
' kinds that Load_Setting does not restore clicked, Enter pressed, temp.txt read.
Public Class Form1Tests

    Private Const Fitting As String = Form2Tests.Header & "hp1 1200 0" & vbCrLf & "hp2 3000 0" & vbCrLf &
        "ch 1500 2500 10 0 ""AW-1" & vbCrLf & "ch 1500 2300 12.5 0 ""FL+900" & vbCrLf & "ch 1500 2100 10 0 ""1800" & vbCrLf

    Private Shared ReadOnly strNames() As String = {"TextBox2", "TextBox3", "TextBox7", "TextBox8", "TextBox9", "TextBox11", "TextBox12",
        "TextBox13", "TextBox15", "TextBox16", "TextBox17", "TextBox21", "CheckBox1", "CheckBox2", "CheckBox3", "CheckBox5",
        "RadioButton16", "RadioButton17", "RadioButton20", "RadioButton21", "RadioButton29", "RadioButton24", "RadioButton25",
        "ComboBox10", "ComboBox1", "ComboBox2", "ComboBox3", "ComboBox4", "ComboBox5", "ComboBox15"}

    ' Stenkai_tategu.dat in Save_Setting's order: no transom (欄間高 and 無目 0, so 建具高 is the
    ' window height), sash frames 30 / 40 / 50, 建具色 1, 左勝手; the values given replace these.
    Private Shared Function Settings(ByVal ParamArray strValues() As String) As String()
        Dim strLines() As String = {"", "0", "", "1800", "0", "", "", "30", "40", "50", "0", "",
            "False", "False", "False", "False", "True", "False", "False", "False", "False", "False", "False",
            "0", "-1", "-1", "-1", "-1", "-1", "-1"}
        For Each strValue As String In strValues
            Dim strPair() As String = strValue.Split("="c)
            strLines(Array.IndexOf(strNames, strPair(0))) = strPair(1)
        Next
        Return strLines
    End Function

    Private Shared Function Lines(ByVal ParamArray strLines() As String) As String
        Return String.Join(vbLf, strLines) & vbLf
    End Function

    ' The sliding mark of a sash: the 400 line 40 % up its height, the barb at the right ("S") or
    ' left end.
    Private Shared Function Mark(ByVal dblCenterX As Double, ByVal dblY As Double, ByVal blnRight As Boolean) As String
        Dim dblEnd As Double = If(blnRight, dblCenterX + 200, dblCenterX - 200)
        Dim dblBarb As Double = If(blnRight, dblEnd - 200 * Math.Cos(20 * Math.PI / 180), dblEnd + 200 * Math.Cos(20 * Math.PI / 180))
        Return Lines((dblCenterX - 200) & " " & dblY & " " & (dblCenterX + 200) & " " & dblY,
                     dblEnd & " " & dblY & " " & dblBarb & " " & (dblY + 200 * Math.Sin(20 * Math.PI / 180)))
    End Function

    Private Shared Function Outline(ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer) As String
        Return Lines(x1 & " " & y1 & " " & x1 & " " & y2, x1 & " " & y2 & " " & x2 & " " & y2, x2 & " " & y2 & " " & x2 & " " & y1, x2 & " " & y1 & " " & x1 & " " & y1)
    End Function

    ' strSteps: a caption to click, "N:keys" to click the main part's 枚数 box and type.
    Private Function Run(ByVal strJwcTemp As String, ByVal strSettings() As String, ByVal ParamArray strSteps() As String) As String
        Return Harness.Draw("1", strJwcTemp, "Stenkai_tategu.dat", strSettings,
            Sub(h)
                For Each strStep As String In strSteps
                    Select Case True
                        Case strStep.StartsWith("N:")
                            h.Click("枚数", 110, 1)
                            h.Keys(strStep.Substring(2))
                        Case strStep = "開き", strStep = "FIX", strStep = "4枚引違い"
                            h.Click(strStep, 5, 1)   ' the main part's, not the transom's
                        Case Else
                            h.Click(strStep)
                    End Select
                Next
            End Sub)
    End Function

    <Fact>
    Public Sub TwoPanelSliding_DrawsEachSashWithItsGlassAndMarkAndTheMeetingLines()
        Assert.Equal(Lines("lc1", "lt1") &
            Outline(1230, 950, 2070, 2660) & Mark(1650, 1620, True) &
            Outline(2130, 950, 2970, 2660) & Mark(2550, 1620, False) &
            Lines("2100 900 2100 2700", "2100 900 2100 2700"),
            Run(Fitting, Settings(), "2枚引違い", "N:Up"))
    End Sub

    <Fact>
    Public Sub FourPanelSliding_SplitsThePanelAtItsCentre()
        Assert.Equal(Lines("lc1", "lt1") &
            Outline(1230, 950, 2070, 2660) & Mark(1650, 1620, True) &
            Outline(2130, 950, 2970, 2660) & Mark(2550, 1620, False) &
            Lines("lc1", "2100 900 2100 2700"),
            Run(Fitting, Settings(), "4枚引違い"))
    End Sub

    <Fact>
    Public Sub SlidingDoor_DrawsEitherHandWithItsHandles()
        Assert.Equal(Lines("lc1", "lt1", "lt1", "1900 1620 2300 1620",
            "1900 1620 " & (1900 + 200 * Math.Cos(20 * Math.PI / 180)) & " " & (1620 + 200 * Math.Sin(20 * Math.PI / 180)),
            "2115 900 2115 2700", "2950 1800 2950 2000", "lc1",
            "1230 950 1230 2660", "1230 2660 2085 2660", "2085 2660 2085 950", "1230 950 2085 950",
            "2115 950 2970 950", "2115 2660 2970 2660", "2970 2660 2970 950"),
            Run(Fitting, Settings("CheckBox3=True"), "引戸"))
        ' Right-handed with handle images and handles allocated (把手を割り付ける), an SD code, no
        ' kick: the bottom of the right opening stands in the drawing.
        Dim strJwcTemp As String = Fitting.Replace("AW-1", "SD-1")
        Assert.Equal(Lines("lc1", "lt1", "lt1") & Mark(2100, 1620, True) &
            Lines("2115 900 2115 2700", "lt1", "1230 900 2085 900", "lt2", "2115 900 2970 900"),
            Run(strJwcTemp, Settings("RadioButton16=False", "RadioButton17=True"), "引戸", "引手画像も入れる", "把手を割り付ける"))
    End Sub

    <Fact>
    Public Sub DoubleSwingDoor_DrawsBothLeavesClosersAndHandles()
        Assert.Equal(Lines("lc1", "lt1",
            "1230 950 1230 2660", "1230 2660 2070 2660", "2070 2660 2070 950",
            "2130 950 2130 2660", "2130 2660 2970 2660", "2970 2660 2970 950",
            "lc0", "lt1", "1230 950 2070 950", "2130 950 2970 950",
            "lc1", "lt5",
            "2100 2700 1200 1800", "2100 900 1200 1800", "2100 2700 3000 1800", "2100 900 3000 1800",
            "1200 2650 1500 2650", "3000 2650 2700 2650", "2050 1800 2050 2000", "2150 1800 2150 2000",
            "lc1", "lt1", "2100 900 2100 2700"),
            Run(Fitting, Settings("CheckBox2=True"), "開き", "両開き(芯)"))
    End Sub

    <Fact>
    Public Sub FixOfThreePanels_DrawsTheMeetingLinesBetweenThem()
        Assert.Equal(Lines("lc1", "lt1",
            "1800 900 1800 2700", "1800 900 1800 2700", "2400 900 2400 2700", "2400 900 2400 2700"),
            Run(Fitting, Settings(), "FIX", "N:Up Up"))
    End Sub

    <Fact>
    Public Sub Transom_OfOnePanelStandsAboveTheBarOverTheMainPart()
        ' 欄間高 400 and 無目 100 leave the main part 1300 high; the transom runs 2300 to 2700.
        Assert.Equal(Lines("lc1", "lt1") &
            Outline(1230, 950, 2970, 2160) & Mark(2100, 1420, True) &
            Outline(1230, 2350, 2970, 2660) & Mark(2100, 2460, True),
            Run(Fitting, Settings("TextBox3=400", "TextBox17=100", "TextBox8=1300", "RadioButton29=True", "RadioButton21=True")))
    End Sub

    <Fact>
    Public Sub Readers_TakeTheNearerPointAsLeftEdgeAndTheSillAndHeightTexts()
        ' Points given far one first; SL+300 and 2,000; an SD code draws no glass (strType_2 "O").
        Dim strJwcTemp As String = Form2Tests.Header & "hp1 3000 0" & vbCrLf & "hp2 1200 0" & vbCrLf &
            "ch 0 0 10 0 ""SD-2" & vbCrLf & "ch 0 0 10 0 ""SL+300" & vbCrLf & "ch 0 0 10 0 ""2,000" & vbCrLf
        Assert.Equal(Lines("lc1", "lt1") & Mark(2100, 1100, True), Run(strJwcTemp, Settings()))
    End Sub

    <Fact>
    Public Sub ShippedSettings_DrawEachDrawingAsHighAsItsOwnWindowHeight()
        ' The shipped Stenkai_tategu.dat as it is (no frames, no colour), then what the first run
        ' saved, with a drawing of another height: AW-2, FL+0 and 2000.
        Using h As New Harness(Fitting)
            h.Start("1")
            h.Press("Return")
            Assert.True(h.HasExited())
            Assert.Equal(Lines("lc0", "lt1") & Outline(1200, 900, 3000, 2700) & Mark(2100, 1620, True), h.ReadFile("temp.txt"))
            h.WriteFile("jwc_temp.txt", Form2Tests.Header & "hp1 1200 0" & vbCrLf & "hp2 3000 0" & vbCrLf &
                "ch 0 0 10 0 ""AW-2" & vbCrLf & "ch 0 0 10 0 ""FL+0" & vbCrLf & "ch 0 0 10 0 ""2000" & vbCrLf)
            h.Start("1")
            h.Press("Return")
            Assert.True(h.HasExited())
            Assert.Equal(Lines("lc0", "lt1") & Outline(1200, 0, 3000, 2000) & Mark(2100, 800, True), h.ReadFile("temp.txt"))
        End Using
    End Sub

    <Fact>
    Public Sub Prompts_GiveTheSillAndWindowHeightOfADrawingWithoutTheirTexts()
        Dim strJwcTemp As String = Form2Tests.Header & "hp1 1200 0" & vbCrLf & "hp2 3000 0" & vbCrLf & "ch 0 0 10 0 ""AW-5" & vbCrLf
        ' 腰高 750 and 窓高 1900 typed into the two prompts, with the shipped settings.
        Assert.Equal(Lines("lc0", "lt1") & Outline(1200, 750, 3000, 2650) & Mark(2100, 1510, True),
            Harness.Draw("1", strJwcTemp, Nothing, Nothing,
                Sub(h)
                    h.Press("7 5 0 Return")
                    h.Press("1 9 0 0 Return")
                End Sub))
        ' A bare "FL" gives no sill height: it is asked for, the window height read.
        Assert.Equal(Lines("lc0", "lt1") & Outline(1200, 750, 3000, 2550) & Mark(2100, 1470, True),
            Harness.Draw("1", Fitting.Replace("FL+900", "FL"), Nothing, Nothing, Sub(h) h.Press("7 5 0 Return")))
    End Sub

    <Fact>
    Public Sub InvalidText_ClosesTheFormWithItsMessageAndDrawsNothing()
        Using h As New Harness(Fitting & "ch 0 0 10 0 ""XYZ" & vbCrLf)
            h.WriteLines("Stenkai_tategu.dat", Settings())
            h.Start("1")
            Assert.True(h.WindowWidth() < 600)
            h.AnswerUntilEnded(1)
            Assert.Null(h.ReadFile("temp.txt"))
        End Using
    End Sub

    <Fact>
    Public Sub Settings_WrittenOnOkAreReadBackOnTheNextStart()
        Using h As New Harness(Fitting)
            h.WriteLines("Stenkai_tategu.dat", Settings("ComboBox10=2", "ComboBox15=10", "TextBox13=20"))
            h.Start("1")
            h.Press("Return")
            Assert.True(h.HasExited())
            Dim strFirst As String = h.ReadFile("temp.txt")
            File.Delete(Path.Combine(h.Folder, "temp.txt"))
            h.Start("1")
            h.Press("Return")
            Assert.True(h.HasExited())
            Assert.StartsWith(Lines("lya", "lc3", "lt1", "1220 950 1220 2660"), strFirst)
            Assert.Equal(strFirst, h.ReadFile("temp.txt"))
        End Using
    End Sub

    <Fact>
    Public Sub GetCrossPoint_TellsCrossingParallelAndOutsideTheSegments()
        Using objForm As New S_tenkai.Form1
            Dim pstCross As S_tenkai.Form1.Point = objForm.GetCrossPoint(0, 0, 2, 2, 0, 2, 2, 0)
            Assert.Equal(4, pstCross.shtInfomation)
            Assert.Equal(1, pstCross.dblX, 9)
            Assert.Equal(1, pstCross.dblY, 9)
            Assert.Equal(0, objForm.GetCrossPoint(0, 0, 2, 0, 0, 1, 2, 1).shtInfomation)
            ' The lines meet at (2, 2): beyond the first segment, within the second.
            Assert.Equal(3, objForm.GetCrossPoint(0, 0, 1, 1, 0, 4, 4, 0).shtInfomation)
        End Using
    End Sub
End Class
