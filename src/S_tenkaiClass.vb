''' <summary>
''' Settings shared by Form1 and Form2: where the program stands, its name, Jw_cad's pen colours
''' and the reference point and line of Stenkai_Point.dat.
''' </summary>
Public Class S_tenkaiClass

    Public strFoldName As String        'exeのフォルダ（\付き）
    Public strFileName As String        'exeの名前（拡張子なし）
    Public strAplicationName As String  'アプリケーション名
    Public blnCheck As Boolean          'テスト用
    Public blnColorCahngeMode As Boolean
    Public ColorType(9) As Color        'Jw_cadのペン色 0～9

    Public dblReferencePointX As Double
    Public dblReferencePointY As Double
    Public dblReferenceLineX1 As Double
    Public dblReferenceLineY1 As Double
    Public dblReferenceLineX2 As Double
    Public dblReferenceLineY2 As Double

    ''' <summary>
    ''' Init must run before anything reads the point file, because that file's path is built from
    ''' strFoldName and strFileName. The True/False result of the read is dropped, so after a
    ''' failure the reference fields keep their defaults of 0.
    ''' </summary>
    Public Sub Init()
        Dim objInfo As New ApplicationServices.AssemblyInfo(System.Reflection.Assembly.GetExecutingAssembly())

        strFoldName = objInfo.DirectoryPath & "\"
        strFileName = objInfo.AssemblyName
        strAplicationName = objInfo.ProductName
        blnCheck = False
        Get_S_tenkaiPointData()
    End Sub

    Public Sub Get_Color()
        'Jw_cadのペン色をレジストリから取得する
        Dim clsJwwColor As New GetJwwRegistColor
        ' The ColorType entries and blnColorCahngeMode change only when GetColor succeeds;
        ' otherwise the colours keep whatever they held before.
        If clsJwwColor.GetColor() = True Then
            With clsJwwColor.JwwColorType
                ' Val takes the leading number of each registry string, and a non-numeric string
                ' gives 0. FromWin32 reads that number as a Win32 colour value with red in the low
                ' byte.
                ColorType(0) = ColorTranslator.FromWin32(Val(.strColor00))
                ColorType(1) = ColorTranslator.FromWin32(Val(.strColor01))
                ColorType(2) = ColorTranslator.FromWin32(Val(.strColor02))
                ColorType(3) = ColorTranslator.FromWin32(Val(.strColor03))
                ColorType(4) = ColorTranslator.FromWin32(Val(.strColor04))
                ColorType(5) = ColorTranslator.FromWin32(Val(.strColor05))
                ColorType(6) = ColorTranslator.FromWin32(Val(.strColor06))
                ColorType(7) = ColorTranslator.FromWin32(Val(.strColor07))
                ColorType(8) = ColorTranslator.FromWin32(Val(.strColor08))
                ColorType(9) = ColorTranslator.FromWin32(Val(.strColor09))
            End With
            blnColorCahngeMode = True
        End If
    End Sub

    Private Function Get_S_tenkaiPointData() As Boolean

        ' The result becomes True only when the whole file is read without any exception.
        Get_S_tenkaiPointData = False

        With Me

            Dim intFileNo As Integer
            intFileNo = FreeFile()

            Dim strBuff As String

            Try

                ' The path is the exe folder plus the exe name plus "_Point.dat". For example,
                ' Stenkai.exe reads Stenkai_Point.dat beside it. The file is opened for reading
                ' while others are kept from writing it.
                FileOpen(intFileNo, .strFoldName & .strFileName & "_Point.dat", OpenMode.Input, OpenAccess.Read, OpenShare.LockWrite)

                Do Until EOF(intFileNo)

                    strBuff = LineInput(intFileNo)
                    ' Empty entries are dropped here because a Jw_cad hp line can hold runs of
                    ' spaces. For example, "hp1 1200 0" gives X 1200 and Y 0.
                    If Strings.Left(strBuff, 3) = "hp1" Then
                        'ポイント読み込み
                        Dim arrstrGet() As String = Split2.SplitWithoutEmpty(strBuff, " ")
                        '基準点座標を出力
                        .dblReferencePointX = CDbl(arrstrGet(1))
                        .dblReferencePointY = CDbl(arrstrGet(2))
                    End If
                    ' After LTrim, the first four fields are taken as X1 Y1 X2 Y2. Because this
                    ' Split keeps empty entries, the fields must be separated by single spaces.
                    If Strings.Left(strBuff, 1) = " " Then
                        'ライン読み込み
                        Dim arrstrGet() As String = Split(LTrim(strBuff), " ")
                        .dblReferenceLineX1 = CDbl(arrstrGet(0))
                        .dblReferenceLineY1 = CDbl(arrstrGet(1))
                        .dblReferenceLineX2 = CDbl(arrstrGet(2))
                        .dblReferenceLineY2 = CDbl(arrstrGet(3))

                    End If

                Loop

                ' Every line is checked against both patterns, so a later matching line overwrites
                ' an earlier one.
                Get_S_tenkaiPointData = True

            Catch errA As System.IO.FileNotFoundException

                ' Any other failure, such as a non-numeric field or a line with too few fields,
                ' falls to the general handler below. The Finally block then closes every file
                ' that FileOpen left open.
                MessageBox.Show("初期設定ファイル 【 " & .strFileName & _
                                "_Point.dat 】 がありません。" & vbNewLine & vbNewLine & "【 " & .strFileName & _
                                ".exe 】 と同じフォルダに【 " & .strFileName & _
                               "_Point.dat 】が必要です。", strAplicationName, _
                                MessageBoxButtons.OK)

            Catch errB As Exception
                'ヒットしないエラーで停止の為
                MessageBox.Show(errB.Message, strAplicationName)

            Finally
                'オープンされているファイルのクローズ
                FileClose()
            End Try

        End With

    End Function

End Class
