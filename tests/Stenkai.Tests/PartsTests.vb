Imports System.Drawing
Imports Microsoft.Win32
Imports S_tenkai

' The shared parts that both forms run through: the readers, the geometry and the settings.
Public Class PartsTests

    <Fact>
    Public Sub Split2_DropsTheEmptyFieldsOfDoubledSpaces()
        ' Doubled and tripled spaces would otherwise leave empty fields between the numbers; only
        ' the four real fields are expected.
        Assert.Equal(New String() {"hcc", "1", "2", "3"}, Split2.SplitWithoutEmpty("hcc  1  2   3", " "))
    End Sub

    <Fact>
    Public Sub MojiRotation_TurnsAnticlockwiseAboutTheCentre()
        Dim dblX As Double = 20
        Dim dblY As Double = 10
        ' The point (20, 10) lies 10 to the right of the centre (10, 10); turned 90° anticlockwise
        ' it ends 10 above it, at (10, 20). The call overwrites dblX and dblY, and the asserts
        ' compare them to 9 decimal places.
        Rotation.MojiRotation(10, 10, dblX, dblY, 90)
        Assert.Equal(10, dblX, 9)
        Assert.Equal(20, dblY, 9)
    End Sub

    <Fact>
    Public Sub GetPerpendicular_IsSignedBySide()
        ' Against the line from (0, 0) to (0, 1000), points at X = 300 and X = -200 give +300 and
        ' -200, so the sign tells the side; the Y values 5 and 7 do not change the result.
        Assert.Equal(300, GetPerpendicular.GetPerpendicular(0, 0, 0, 1000, 300, 5), 9)
        Assert.Equal(-200, GetPerpendicular.GetPerpendicular(0, 0, 0, 1000, -200, 7), 9)
    End Sub

    <Fact>
    Public Sub JwcTempRead_ReadsPointsLinesCirclesAndTextsWithTheHeaderSwitch()
        Dim strPath As String = Path.GetTempFileName()
        File.WriteAllText(strPath, String.Join(vbCrLf, New String() {
            "lg0", "ly1", "lc2", "lt3",
            "hcw 2 2.5 3", "hch 2 2.5 3", "hcd 0 0.5 1", "hcc  4  1  6", "cn1",
            "#", "lc5", "ly2",
            "hp1 100 200", "hp2  300  400",
            " 10 20 30 40", "ci 50 60 70", "ch 1 2 3 0 ""ABC"}) & vbCrLf)
        Try
            Dim jwc As New jwc_tenp_read
            Assert.True(jwc.Jwc_Temp_Get(strPath))
            With jwc.JwcTempData
                ' strHp is indexed (coordinate, point): strHp(1, 1) is hp1's X and strHp(2, 2) is
                ' hp2's Y. The second dimension's bound of 2 counts the two points, and "hp2  300
                ' 400" is read despite its doubled spaces.
                Assert.Equal(2, UBound(.SudtHeader.strHp, 2))
                Assert.Equal("100", .SudtHeader.strHp(1, 1))
                Assert.Equal("400", .SudtHeader.strHp(2, 2))
                Assert.Equal(1, UBound(.SudtSen))
                Assert.Equal(30, .SudtSen(1).dblX2)
                Assert.Equal(5, .SudtSen(1).shtPenColor)     ' after "#" the current colour
                Assert.Equal(3, .SudtSen(1).shtType)         ' before "#" the default type
                Assert.Equal(2, .SudtSen(1).shtLayer)
                Assert.Equal(70, .SudtEnko(1).dblHankei)
                ' A "ci" with only centre and radius is taken as a full circle.
                Assert.Equal(1, .SudtEnko(1).bytZenenFlag)
                Assert.Equal("ABC", .SudtMoji(1).strString)
                ' Width 2 and colour 4 are the first values of hcw and hcc, the text type that cn1
                ' picks.
                Assert.Equal(2, .SudtMoji(1).dblWide)
                Assert.Equal(4, .SudtMoji(1).shtColor)
            End With

            ' A second file on the same reader: nothing carries over from the first; an empty
            ' line, a shape type before its records, a text of two words before any text type.
            File.WriteAllText(strPath, String.Join(vbCrLf, New String() {"lc3", "", "z2", " 1 2 3 4", "ch 5 6 7 0 ""A B"}) & vbCrLf)
            ' The same reader is reused: colour 3 comes from lc3, the layer falls back to 0
            ' without ly, "z2" tags both shapes, and the width is 0 without hcw.
            Assert.True(jwc.Jwc_Temp_Get(strPath))
            With jwc.JwcTempData
                Assert.Equal(3, .SudtSen(1).shtPenColor)
                Assert.Equal(0, .SudtSen(1).shtLayer)
                Assert.Equal(2, .SudtSen(1).intZukeiZokusei)
                Assert.Equal(2, .SudtMoji(1).intZukeiZokusei)
                Assert.Equal("A B", .SudtMoji(1).strString)
                Assert.Equal(0, .SudtMoji(1).dblWide)
            End With
        Finally
            File.Delete(strPath)
        End Try
    End Sub

    <Fact>
    Public Sub Init_ReadsTheReferencePointAndLineBesideTheExe()
        Dim strPoint As String = Path.Combine(Harness.BinFolder, "Stenkai_Point.dat")
        Dim strShipped As String = File.ReadAllText(strPoint)
        ' Init reads Stenkai_Point.dat from beside the built assembly, the folder Harness copies
        ' .DAT files from, so the shipped file is put back in Finally.
        File.WriteAllText(strPoint, "hp1 500 250" & vbCrLf & " 10 20 10 1020" & vbCrLf)
        Try
            Dim FM As New S_tenkaiClass
            FM.Init()
            Assert.Equal("Stenkai", FM.strFileName)
            Assert.EndsWith("\", FM.strFoldName)
            Assert.Equal(500, FM.dblReferencePointX)
            Assert.Equal(250, FM.dblReferencePointY)
            Assert.Equal(10, FM.dblReferenceLineX1)
            Assert.Equal(1020, FM.dblReferenceLineY2)
        Finally
            File.WriteAllText(strPoint, strShipped)
        End Try
    End Sub

    <Fact>
    Public Sub GetColor_ReadsThePenColoursWhereJwCadKeepsThem()
        ' With the key gone, Get_Color finds no pen colours and leaves the mode off; False keeps
        ' DeleteSubKeyTree from throwing when the key is absent.
        Registry.CurrentUser.DeleteSubKeyTree("Software\Jw_cad", False)
        Dim FM As New S_tenkaiClass
        FM.Get_Color()
        Assert.False(FM.blnColorCahngeMode)

        Using objKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\Jw_cad\jw_win\Pen")
            For intPen As Integer = 0 To 9
                objKey.SetValue("Color0" & intPen, CStr(intPen * 255))
            Next
        End Using
        Try
            FM.Get_Color()
            Assert.True(FM.blnColorCahngeMode)
            ' Each ColorNN value is a Win32 colour number (0x00BBGGRR), so 255 reads as pure red.
            Assert.Equal(ColorTranslator.FromWin32(255).ToArgb(), FM.ColorType(1).ToArgb())
            Assert.Equal(ColorTranslator.FromWin32(9 * 255).ToArgb(), FM.ColorType(9).ToArgb())
        Finally
            Registry.CurrentUser.DeleteSubKeyTree("Software\Jw_cad", False)
        End Try
    End Sub
End Class
