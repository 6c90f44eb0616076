Imports System.Diagnostics
Imports System.Threading

' Runs the built Stenkai.exe as Jw_cad does: in a folder of its own, with jwc_temp.txt and the
' settings beside it, on the X display, its windows worked with xdotool; then reads temp.txt.
Public Class Harness
    Implements IDisposable

    Public ReadOnly Folder As String
    Private objProcess As Process
    Private lstBefore As New List(Of String)
    Private sbOutput As New Text.StringBuilder

    Public Shared ReadOnly Property BinFolder As String
        Get
            Return Path.GetDirectoryName(New Uri(GetType(S_tenkai.S_tenkaiClass).Assembly.CodeBase).LocalPath)
        End Get
    End Property

    Public Sub New(ByVal strJwcTemp As String)
        Folder = Path.Combine(Path.GetTempPath(), "stenkai_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(Folder, "wall_item"))
        For Each strFile As String In Directory.GetFiles(BinFolder)
            Select Case Path.GetExtension(strFile).ToUpper()
                Case ".DAT", ".TXT"
                    File.Copy(strFile, Path.Combine(Folder, Path.GetFileName(strFile)))
            End Select
        Next
        File.Copy(Path.Combine(BinFolder, "Stenkai.exe"), Path.Combine(Folder, "Stenkai.exe"))
        If Directory.Exists(Path.Combine(BinFolder, "wall_item")) Then
            For Each strFile As String In Directory.GetFiles(Path.Combine(BinFolder, "wall_item"))
                File.Copy(strFile, Path.Combine(Folder, "wall_item", Path.GetFileName(strFile)))
            Next
        End If
        If strJwcTemp IsNot Nothing Then WriteFile("jwc_temp.txt", strJwcTemp)
    End Sub

    ' Writes a file beside the exe, lines ending in CR LF as Jw_cad's and the program's own.
    Public Sub WriteFile(ByVal strName As String, ByVal strText As String)
        File.WriteAllText(Path.Combine(Folder, strName), strText.Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf))
    End Sub

    Public Sub WriteLines(ByVal strName As String, ByVal ParamArray strLines() As String)
        WriteFile(strName, String.Join(vbCrLf, strLines) & vbCrLf)
    End Sub

    Public Function ReadFile(ByVal strName As String) As String
        Dim strPath As String = Path.Combine(Folder, strName)
        If Not File.Exists(strPath) Then Return Nothing
        Return File.ReadAllText(strPath).Replace(vbCrLf, vbLf)
    End Function

    ' One job as Jw_cad runs it: the settings file written (none: the shipped one), the mode
    ' started, actSteps worked on the form, Enter pressed (unless a step already ended the
    ' program); temp.txt returned.
    Public Shared Function Draw(ByVal strMode As String, ByVal strJwcTemp As String, ByVal strSettingsFile As String, ByVal strSettings() As String, ByVal actSteps As Action(Of Harness)) As String
        Using h As New Harness(strJwcTemp)
            If strSettingsFile IsNot Nothing Then h.WriteLines(strSettingsFile, strSettings)
            h.Start(strMode)
            actSteps(h)
            If Not h.HasExited(1) Then h.Press("Return")
            Assert.True(h.HasExited(), "the form stayed open")
            Return h.ReadFile("temp.txt")
        End Using
    End Function

    Public Function Start(ByVal strMode As String) As Harness
        lstBefore = Windows()
        Dim info As New ProcessStartInfo("mono", "Stenkai.exe " & strMode)
        info.WorkingDirectory = Folder
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        info.RedirectStandardError = True
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        objProcess = Process.Start(info)
        AddHandler objProcess.OutputDataReceived, Sub(sender, e) sbOutput.AppendLine(e.Data)
        AddHandler objProcess.ErrorDataReceived, Sub(sender, e) sbOutput.AppendLine(e.Data)
        objProcess.BeginOutputReadLine()
        objProcess.BeginErrorReadLine()
        Return Me
    End Function

    ' The program's visible top-level windows: the form, and a message box above it.
    Private Function Windows() As List(Of String)
        Dim lstWindows As New List(Of String)
        For Each strId As String In Xdotool("search --onlyvisible --maxdepth 1 --name .*").Split(New Char() {ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            If Not lstBefore.Contains(strId) Then lstWindows.Add(strId)
        Next
        lstWindows.Sort(Function(a, b) CLng(a).CompareTo(CLng(b)))
        Return lstWindows
    End Function

    ' Waits until the program shows intCount windows, then presses the key on the newest.
    Public Sub Press(ByVal strKey As String, Optional ByVal intCount As Integer = 1)
        Dim lstWindows As List(Of String) = WaitWindows(intCount)
        Xdotool("windowfocus " & lstWindows(lstWindows.Count - 1))
        Xdotool("key " & strKey)
        Thread.Sleep(500)
    End Sub

    ' Types keys into the control that has the focus, such as an open combo list.
    Public Sub Keys(ByVal strKeys As String)
        Xdotool("key " & strKeys)
        Thread.Sleep(500)
    End Sub

    Public Function WaitWindows(ByVal intCount As Integer) As List(Of String)
        Dim lstWindows As List(Of String) = Windows()
        Dim dtmEnd As Date = Now.AddSeconds(30)
        Do While lstWindows.Count < intCount And Now < dtmEnd And Not objProcess.HasExited
            Thread.Sleep(200)
            lstWindows = Windows()
        Loop
        Assert.True(lstWindows.Count >= intCount, "the program showed " & lstWindows.Count & " of " & intCount & " windows" & vbLf & sbOutput.ToString())
        Thread.Sleep(800)
        Return lstWindows
    End Function

    ' The width of the program's first window.
    Public Function WindowWidth() As Integer
        Dim strGeometry As String = Xdotool("getwindowgeometry --shell " & WaitWindows(1)(0))
        Return CInt(strGeometry.Split(New Char() {ControlChars.Lf})(3).Substring(6))
    End Function

    ' Clicks the control captioned strCaption (the intIndex-th of that caption), or the point
    ' intDx to the right of it: the box beside a label.
    Public Sub Click(ByVal strCaption As String, Optional ByVal intDx As Integer = 5, Optional ByVal intIndex As Integer = 0)
        WaitWindows(1)
        ' xdotool's search reads the names Mono garbles; its getwindowname reads them right.
        Dim lstIds As New List(Of Long)
        For Each strId As String In Xdotool("search --onlyvisible --name .+").Split(New Char() {ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            If Xdotool("getwindowname " & strId).TrimEnd() = strCaption Then lstIds.Add(CLng(strId))
        Next
        lstIds.Sort()
        Xdotool("mousemove --sync --window " & lstIds(intIndex) & " " & intDx & " 8 click 1")
        Thread.Sleep(500)
    End Sub

    ' Answers at most intMessages message boxes with Enter, until the program has ended.
    Public Sub AnswerUntilEnded(ByVal intMessages As Integer)
        For intPress As Integer = 1 To intMessages
            If HasExited(1) Then Exit For
            Press("Return")
        Next
        Assert.True(HasExited(10), "the program did not end")
    End Sub

    Public Function HasExited(Optional ByVal intSeconds As Integer = 30) As Boolean
        Return objProcess.WaitForExit(intSeconds * 1000)
    End Function

    Private Shared Function Xdotool(ByVal strArgs As String) As String
        Dim info As New ProcessStartInfo("xdotool", strArgs)
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        info.RedirectStandardError = True
        Using objXdotool As Process = Process.Start(info)
            Dim strOut As String = objXdotool.StandardOutput.ReadToEnd()
            objXdotool.WaitForExit()
            Return strOut
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If objProcess IsNot Nothing AndAlso Not objProcess.HasExited Then
            objProcess.Kill()
            objProcess.WaitForExit()
        End If
        Try
            Directory.Delete(Folder, True)
        Catch ex As IOException
        End Try
    End Sub
End Class
