' Modes 2 to 7 (Form2) run as Jw_cad runs them: points 1000, 2000 and 4500 on the floor of the
' reference point (0, 0) and the reference line X = 0 that the program ships, a settings file
' that fills the inputs, Enter pressed, temp.txt read. Expected lines are worked out by hand.
Public Class Form2Tests

    Public Const Header As String = "lg0" & vbCrLf &
        "hs 100 100 100 100 100 100 100 100 100 100 100 100 100 100 100 100" & vbCrLf &
        "hcw 2 2.5 3 4 5 6 7 8 10 12" & vbCrLf & "hch 2 2.5 3 4 5 6 7 8 10 12" & vbCrLf &
        "hcd 0.5 0.5 0.5 0.5 0.5 0.5 0.5 0.5 0.5 0.5" & vbCrLf & "hcc  1  1  1  1  1  1  1  1  1  1" & vbCrLf &
        "cn1" & vbCrLf & "#" & vbCrLf
    Private Const ThreePoints As String = Header & "hp1 1000 0" & vbCrLf & "hp2 2000 0" & vbCrLf & "hp3 4500 0" & vbCrLf

    Private Shared ReadOnly strTextBoxes() As String = {"TextBox1", "TextBox2", "TextBox3", "TextBox6", "TextBox7", "TextBox10", "TextBox11", "TextBox12", "TextBox13", "TextBox14", "TextBox15", "TextBox16", "TextBox17"}

    ' Stenkai.dat as Save_Setting writes it: 13 text boxes, then ComboBox1 to ComboBox21. 階高
    ' (TextBox12) is filled throughout: Mono validates every box when a form closes.
    Public Shared Function Settings(ByVal ParamArray strValues() As String) As String()
        Dim strLines As New List(Of String)
        For Each strName As String In strTextBoxes
            strLines.Add(If(strName = "TextBox12", "3000", ""))
        Next
        For intCombo As Integer = 1 To 21
            strLines.Add("-1")
        Next
        For Each strValue As String In strValues
            Dim strPair() As String = strValue.Split("="c)
            If strPair(0).StartsWith("TextBox") Then
                strLines(Array.IndexOf(strTextBoxes, strPair(0))) = strPair(1)
            Else
                strLines(12 + CInt(strPair(0).Substring(8))) = strPair(1)
            End If
        Next
        Return strLines.ToArray()
    End Function

    Private Shared Function Lines(ByVal ParamArray strLines() As String) As String
        Return String.Join(vbLf, strLines) & vbLf
    End Function

    Private Function Run(ByVal strMode As String, ByVal strJwcTemp As String, ByVal strSettings() As String, ByVal ParamArray strClicks() As String) As String
        Return Harness.Draw(strMode, strJwcTemp, "Stenkai.dat", strSettings,
            Sub(h)
                For Each strCaption As String In strClicks
                    h.Click(strCaption)
                Next
            End Sub)
    End Function

    <Fact>
    Public Sub Mode2_DrawsTheWallWithTheFarEndAsWallCoreAndTheCaption()
        ' 3.5 mm of "A壁" (half + full width of 2, one spacing of 0.5) at scale 100.
        Dim strOut As String = Run("2", ThreePoints, Settings("TextBox1=2400", "TextBox16=A壁", "ComboBox1=0", "ComboBox8=2", "ComboBox9=0"), "最遠点を壁芯")
        Assert.Equal(Lines("lc1",
            "lt1", "lc1", "1000 0 1000 2400",
            "lt1", "lc1", "2000 0 2000 2400",
            "lt5", "lc3", "4500 0 4500 2400",
            "lt1", "lc1", "1000 0 2000 0", "1000 2400 2000 2400",
            "cc4", "cn1", "ch 2750 0 350 0 ""A壁"), strOut)
    End Sub

    <Fact>
    Public Sub Mode3_DrawsTheBaseboardOverTheFirstSpanWithTheShippedSettings()
        ' The shipped Stenkai.dat as it is; 巾木H typed, 巾木色 picked from its list.
        Dim strOut As String = Harness.Draw("3", ThreePoints, Nothing, Nothing,
            Sub(h)
                h.Click("巾木H", 150)
                h.Keys("1 2 0")
                h.Click("巾木色", 150)
                h.Keys("Down Down Return")
            End Sub)
        Assert.Equal(Lines("lc2", "1000 120 2000 120"), strOut)
    End Sub

    <Fact>
    Public Sub Mode4_DrawsTheReinforcementBoardWithItsDiagonals()
        Dim strOut As String = Run("4", ThreePoints, Settings("TextBox1=2400", "TextBox11=1200", "TextBox6=600", "TextBox7=900", "ComboBox2=4"))
        Assert.Equal(Lines("lc5", "lt2",
            "1000 1200 1900 1800", "1000 1800 1900 1200",
            "1000 1200 1000 1800", "1000 1800 1900 1800", "1900 1800 1900 1200", "1000 1200 1900 1200"), strOut)
    End Sub

    ' Picks the item kind from the list (Load_Setting does not restore it).
    Private Function RunItem(ByVal strDown As String) As String
        ' Under Mono the Return that closes the list also reaches 作図.
        Return Harness.Draw("5", ThreePoints, "Stenkai.dat", Settings("TextBox10=1200", "ComboBox3=1"),
            Sub(h)
                h.Click("アイテムの種類", 150)
                h.Keys(strDown & " Return")
            End Sub)
    End Function

    <Fact>
    Public Sub Mode5_DrawsAStopperInlineAndAnItemFromWallItemAtTheItemHeight()
        Assert.Equal(Lines("lc2", "lt1",
            "ci 1000 1200 67.5", "lt3", "ci 1000 1200 37", "lt5",
            "910 1200 1090 1200", "1000 1110 1000 1290"), RunItem("Down"))
        ' ｻｰｱｰﾂ: wall_item/saatsu.TXT, a line and a circle about (0, 0) in its own pen.
        Assert.Equal(Lines("lc2", "lt1", "lc1", "lt1", "950 1200 1050 1200", "ci 1000 1200 50"), RunItem("Down Down Down"))
        ' ｶﾝｷｾﾝ picked after a stopper (the list closed, the keys on the box): アイテム線種 is
        ' usable again, and its line type 3 draws the item.
        Assert.Equal(Lines("lc2", "lt1", "lt3", "lc1", "lt3", "925 1200 1075 1200", "1000 1125 1000 1275", "ci 1000 1200 75"),
            Harness.Draw("5", ThreePoints, "Stenkai.dat", Settings("TextBox10=1200", "ComboBox3=1"),
                Sub(h)
                    h.Click("アイテムの種類", 150)
                    h.Click("アイテムの種類", 150)
                    h.Keys("Down")
                    h.Keys("Down Down Down")
                    h.Click("アイテム線種", 150)
                    h.Click("アイテム線種", 150)
                    h.Keys("Down Down Down")
                End Sub))
    End Sub

    <Fact>
    Public Sub Mode6_DrawsTheHandrailWithEndBracketsAndBracketsAlongItsSpan()
        ' A 3500 span from 1000: brackets at 1000, 1750, 2750, 3750 and 4500.
        Dim strOut As String = Run("6", Header & "hp1 1000 0" & vbCrLf & "hp2 4500 0" & vbCrLf,
            Settings("TextBox13=800", "ComboBox4=0", "ComboBox10=2"), "始端ブラケット", "終端ブラケット")
        Dim strExpected As String = Lines("lt1", "lc1", "1055 800 4445 800", "1062.3 768 4437.7 768",
            "lc3", "lc3", "lt1", "1000 800 945 800", "ci 945 800 17",
            "lc3", "lc3", "lt1", "4500 800 4555 800", "ci 4555 800 17", "lc1")
        For Each strX As String In New String() {"1000", "1750", "2750", "3750", "4500"}
            strExpected &= Lines("lc1", "lt1", strX & " 800 " & strX & " 730", "ci " & strX & " 730 17")
        Next
        Assert.Equal(strExpected, strOut)

        ' A 3000 span, a whole number of spacings: brackets at 1000, 1500, 2500, 3500 and 4000.
        ' 終端ブラケット clears 終端曲げなし, so with it taken off again the far end is bent.
        strOut = Run("6", Header & "hp1 1000 0" & vbCrLf & "hp2 4000 0" & vbCrLf,
            Settings("TextBox13=800", "ComboBox4=0", "ComboBox10=2"), "始端ブラケット", "終端曲げなし", "終端ブラケット", "終端ブラケット")
        strExpected = Lines("lt1", "lc1", "1055 800 3953 800", "1062.3 768 3961 768", "ci 3953 783 17 253.072486935853 45 1 45",
            "lc3", "lc3", "lt1", "1000 800 945 800", "ci 945 800 17", "lc1")
        For Each strX As String In New String() {"1000", "1500", "2500", "3500", "4000"}
            strExpected &= Lines("lc1", "lt1", strX & " 800 " & strX & " 730", "ci " & strX & " 730 17")
        Next
        Assert.Equal(strExpected, strOut)
    End Sub

    <Fact>
    Public Sub Mode7_DrawsTheStructureLinesAndTheExtensionLine()
        Dim strOut As String = Run("7", ThreePoints, Settings("TextBox1=2400", "TextBox2=100", "TextBox3=500", "TextBox15=150", "TextBox14=200",
            "ComboBox5=1", "ComboBox6=2", "ComboBox11=3", "ComboBox12=4"), "延長線")
        Assert.Equal(Lines("lc2", "lt3",
            "850 0 850 3000", "1000 0 1000 3000", "4500 0 4500 3000", "4700 0 4700 3000",
            "1000 3100 4500 3100", "1000 2600 4500 2600",
            "lt4", "lc5", "850 3000 4700 3000"), strOut)
    End Sub

    <Fact>
    Public Sub WrongMode_ShowsItsMessageAndDrawsNothing()
        Using h As New Harness(ThreePoints)
            h.Start("9")
            ' The message comes before the form: a window far narrower than Form2.
            Assert.True(h.WindowWidth() < 600)
            ' Its message, then under Mono the 階高 check of the closing form.
            h.AnswerUntilEnded(2)
            Assert.Null(h.ReadFile("temp.txt"))
        End Using
    End Sub

    <Fact>
    Public Sub MissingJwcTemp_ShowsItsMessageAndEnds()
        Using h As New Harness(Nothing)
            h.WriteLines("Stenkai.dat", Settings("TextBox1=2400"))
            h.Start("2")
            Assert.True(h.WindowWidth() < 600)
            ' The reader's own message, then the form's; under Mono also the 階高 check.
            h.AnswerUntilEnded(3)
            Assert.Null(h.ReadFile("temp.txt"))
        End Using
    End Sub

    <Fact>
    Public Sub TooFewPoints_EndWithTheirMessageAndDrawNothing()
        Dim Check As Action(Of String, String, String(), String) =
            Sub(strMode, strPoints, strSettings, strExpected)
                Using h As New Harness(Header & strPoints)
                    h.WriteLines("Stenkai.dat", strSettings)
                    h.Start(strMode)
                    h.Press("Return")
                    h.Press("Return", 2)     ' the message over the form
                    Assert.True(h.HasExited())
                    Assert.Equal(strExpected, h.ReadFile("temp.txt"))
                End Using
            End Sub
        ' No point (the wall, with a caption to place): nothing written; the baseboard of one.
        Check("2", "", Settings("TextBox1=2400", "TextBox16=A壁", "ComboBox1=0", "ComboBox9=0"), Nothing)
        Check("3", "hp1 1000 0" & vbCrLf, Settings("TextBox17=120", "ComboBox7=1"), Lines("lc2"))
    End Sub

    <Fact>
    Public Sub DataCheck_KeepsTheFormOpenOnAnEmptyCeilingOrBothEndsAsCoresOfThreePoints()
        For Each strClicks() As String In New String()() {New String() {}, New String() {"最近点を壁芯", "最遠点を壁芯"}}
            Using h As New Harness(ThreePoints)
                h.WriteLines("Stenkai.dat", Settings(If(strClicks.Length = 0, "ComboBox1=0", "TextBox1=2400"), "ComboBox8=0"))
                h.Start("2")
                For Each strCaption As String In strClicks
                    h.Click(strCaption)
                Next
                h.Press("Return")
                h.Press("Return", 2)     ' the message (天井高 / error 25) over the form
                Assert.False(h.HasExited(2))
                Assert.Null(h.ReadFile("temp.txt"))
            End Using
        Next
    End Sub

    <Fact>
    Public Sub Settings_WrittenOnOkAreReadBackOnTheNextStart()
        Using h As New Harness(ThreePoints)
            h.WriteLines("Stenkai.dat", Settings("TextBox17=150", "ComboBox7=5"))
            h.Start("3")
            h.Press("Return")
            Assert.True(h.HasExited())
            File.Delete(Path.Combine(h.Folder, "temp.txt"))
            h.Start("3")
            h.Press("Return")
            Assert.True(h.HasExited())
            Assert.Equal(Lines("lc6", "1000 150 2000 150"), h.ReadFile("temp.txt"))
        End Using
    End Sub
End Class
