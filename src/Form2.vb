' A setup dialog that reads jwc_temp.txt, takes a mode from the first command-line argument and
' unlocks the one builder option matching that mode. It checks numeric entries as they are typed
' and when focus leaves. On OK it checks the data, runs the builder whose check box is ticked,
' writes strWriteBuff to temp.txt, saves the settings and closes. Shared state lives in FM2 and in
' module-level values such as ZahyouX, dblXhanare and strWriteBuff. The load order matters: FM2 is
' initialised before the temp file is read, and GetZahyou runs before the mode switch that
' displays dblXhanare.
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so that Handles clauses in this class can bind to these controls'
    ''' events.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ComboBox8 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ComboBox9 As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ComboBox10 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents ComboBox11 As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents ComboBox12 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox13 As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents ComboBox14 As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents CheckBox12 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox13 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox15 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox14 As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox15 As System.Windows.Forms.ComboBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents ComboBox17 As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents ComboBox16 As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents ComboBox18 As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents ComboBox19 As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents ComboBox20 As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox21 As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label

    ''' <summary>
    ''' Filters keys for the numeric boxes by character code. Codes 32 to 44 (space through comma),
    ''' 47 ('/') and anything above 57 ('9') are refused with a beep. Control keys below 32 such as
    ''' Backspace still pass, as do '-' (45), '.' (46) and the digits. For example, 'a' (97) is
    ''' refused and '-' is accepted. Since '-' and '.' may appear anywhere, the Validating handlers
    ''' still see text that Val must parse.
    ''' </summary>
    Private Sub TextBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress, TextBox2.KeyPress, TextBox3.KeyPress, TextBox6.KeyPress, TextBox7.KeyPress, TextBox10.KeyPress, TextBox11.KeyPress, TextBox12.KeyPress, TextBox13.KeyPress, TextBox14.KeyPress, TextBox15.KeyPress, TextBox17.KeyPress
        If (e.KeyChar >= Chr(32) And e.KeyChar < Chr(45)) Or e.KeyChar > Chr(57) Or e.KeyChar = Chr(47) Then
            Beep()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Closes without running a builder, writing temp.txt or saving settings.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Runs before the read below, which builds its path from FM2.strFoldName.
        FM2.Init()

        ' On failure the form closes and the application exits; Exit Sub stops the rest of Load
        ' from running against missing data.
        If Jwc_Array.Jwc_Temp_Get(FM2.strFoldName & "jwc_temp.txt") = False Then     ' 初期処理
            MsgBox("正常に【 jwc_temp.txt 】が読込出来ません。" & vbCrLf & vbCrLf & "このまま続けることができません。", MsgBoxStyle.Critical, Me.Text)
            Me.Close()
            Application.Exit()
            Exit Sub
        End If
        FM2.Get_Color()

        Dim s() As String
        ' Element 0 is the program path, so s(1) is the first real argument and carries the mode.
        s = System.Environment.GetCommandLineArgs()
        ' Without a mode s(1) is Nothing, which the mode switch below refuses.
        ReDim Preserve s(1)

        ' Must run before the Select, because modes 4 and 5 show dblXhanare; Format "####.#" shows
        ' at most one decimal, so 1234.56 becomes "1234.6".
        GetZahyou()                 'DXFの座標を取得・計算する

        ' Each valid mode enables and ticks exactly one builder check box. Ticking it fires that
        ' box's CheckedChanged handler when the value changes, which enables the builder's own
        ' combo boxes.
        Select Case s(1)
            Case "2"
                Me.CheckBox3.Enabled = True
                Me.CheckBox3.Checked = True
            Case "3"
                Me.CheckBox8.Enabled = True
                Me.CheckBox8.Checked = True
            Case "4"
                Me.CheckBox4.Enabled = True
                Me.CheckBox4.Checked = True
                Me.TextBox8.Text = Format(dblXhanare, "####.#")
            Case "5"
                ' Only mode 5 calls GetFileName, and it does so before its options are unlocked.
                GetFileName()
                Me.CheckBox5.Enabled = True
                Me.CheckBox5.Checked = True
                Me.TextBox9.Text = Format(dblXhanare, "####.#")
            Case "6"
                Me.CheckBox6.Enabled = True
                Me.CheckBox6.Checked = True
            Case "7"
                Me.CheckBox7.Enabled = True
                Me.CheckBox7.Checked = True
            ' Catches every other value, including Nothing when no argument was given.
            Case Else
                MsgBox("パラメータの値が異常ですので終了します。", MsgBoxStyle.Critical, Me.Text)
                Me.Close()
                Application.Exit()
                Exit Sub
        End Select

        Me.Text = FM2.strAplicationName  'タイトルバーにアプリケーション名を表示
        Load_Setting()
        ' Done after Load_Setting, so for every mode except 2 these two controls end disabled,
        ' whatever earlier steps set.
        If s(1) <> "2" Then
            Me.CheckBox3.Enabled = False
            Me.ComboBox9.Enabled = False
        End If

        Me.Show()
    End Sub

    ''' <summary>
    ''' FreeFile hands out an unused file number. OpenMode.Output creates the file or truncates it,
    ''' and LockWrite blocks other writers while it is open. Print adds no trailing line break, so
    ''' the file holds exactly the buffer text.
    ''' </summary>
    Private Sub Write_TempTextData()        'Sptempフォルダーの、temp.txtにデータを書込む

        Dim Fnum As Integer
        Fnum = FreeFile()

        ' When blnCheck is set, this overwrites the shared FM2.strFoldName, so every later use of
        ' that field in this run sees the fixed folder.
        If FM2.blnCheck = True Then
            FM2.strFoldName = "C:\Documents and Settings\user\デスクトップ\"
        End If

        FileOpen(Fnum, FM2.strFoldName & "temp.txt", OpenMode.Output, OpenAccess.Default, OpenShare.LockWrite)
        Print(Fnum, strWriteBuff.ToString)
        FileClose(Fnum)
    End Sub

    ''' <summary>
    ''' Order is check the data, require at least one point, run one builder, write temp.txt, save
    ''' settings, close. A failed check shows the message indexed by intErrorNo and leaves the form
    ''' open for correction.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Data_Check() = False Then
            MsgBox(strErrorStr(intErrorNo), MsgBoxStyle.Critical, Me.Text)
            Exit Sub
        End If

        ' Every builder starts from the first point, so without one nothing is drawn.
        If ZahyouX.Count = 0 Then
            MsgBox("指示点がありませんので処理を終了します。", MsgBoxStyle.Critical, Me.Text)
            Me.Close()
            Exit Sub
        End If

        ' Select Case True takes the first ticked box in the order 3, 8, 4, 5, 6, 7. Load ticks
        ' only one, so one builder normally runs. If none is ticked, no builder runs but temp.txt
        ' is still written from whatever strWriteBuff holds.
        Select Case True
            Case Me.CheckBox3.Checked   '  外壁があるか
                MakeWall()
            Case Me.CheckBox8.Checked
                MakeHabaki()
            Case Me.CheckBox4.Checked
                MakeHokyou()
            Case Me.CheckBox5.Checked
                MakeKanki()
            Case Me.CheckBox6.Checked
                MakeHandrail()

            Case Me.CheckBox7.Checked
                MakeCilinda()
        End Select

        ' Written only after the builder runs, so the file reflects this run's drawing data.
        Write_TempTextData()
        Save_Setting()
        Me.Close()
    End Sub

    ''' <summary>
    ''' This handler and the ones below keep each builder's own controls enabled exactly while its
    ''' check box is ticked.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        If Me.CheckBox3.Checked = True Then
            Me.ComboBox1.Enabled = True
        Else
            Me.ComboBox1.Enabled = False
        End If
    End Sub

    Private Sub CheckBox8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox8.CheckedChanged
        If Me.CheckBox8.Checked = True Then
            Me.ComboBox7.Enabled = True
        Else
            Me.ComboBox7.Enabled = False
        End If
    End Sub

    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
        If Me.CheckBox4.Checked = True Then
            Me.ComboBox2.Enabled = True
        Else
            Me.ComboBox2.Enabled = False
        End If
    End Sub

    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged
        If Me.CheckBox5.Checked = True Then
            Me.ComboBox3.Enabled = True
            Me.ComboBox13.Enabled = True
            Me.ComboBox14.Enabled = True
        Else
            Me.ComboBox3.Enabled = False
            Me.ComboBox13.Enabled = False
            Me.ComboBox14.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The handrail option has the most dependants: one combo box and six check boxes follow its
    ''' state together.
    ''' </summary>
    Private Sub CheckBox6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox6.CheckedChanged
        If Me.CheckBox6.Checked = True Then
            Me.ComboBox4.Enabled = True
            Me.CheckBox9.Enabled = True
            Me.CheckBox10.Enabled = True
            Me.CheckBox12.Enabled = True
            Me.CheckBox13.Enabled = True
            Me.CheckBox14.Enabled = True
            Me.CheckBox15.Enabled = True
        Else
            Me.ComboBox4.Enabled = False
            Me.CheckBox9.Enabled = False
            Me.CheckBox10.Enabled = False
            Me.CheckBox12.Enabled = False
            Me.CheckBox13.Enabled = False
            Me.CheckBox14.Enabled = False
            Me.CheckBox15.Enabled = False
        End If
    End Sub

    Private Sub CheckBox7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox7.CheckedChanged
        If Me.CheckBox7.Checked = True Then
            Me.ComboBox5.Enabled = True
            Me.ComboBox6.Enabled = True
            Me.CheckBox11.Enabled = True
        Else
            Me.ComboBox5.Enabled = False
            Me.ComboBox6.Enabled = False
            Me.CheckBox11.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Each edit to 12, 6, 11 or 3 recalculates the height at once, even before the value is
    ''' validated.
    ''' </summary>
    Private Sub TextBox12_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox12.TextChanged
        HightCalc()
    End Sub

    ''' <summary>
    ''' Accepts 2500 to 10000 inclusive. Val of empty text is 0, so unlike the other boxes an empty
    ''' entry is refused here. e.Cancel keeps focus in the box until the value is fixed.
    ''' </summary>
    Private Sub TextBox12_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBox12.Validating
        If Val(Me.TextBox12.Text) < 2500 Or Val(Me.TextBox12.Text) > 10000 Then
            MsgBox("階高の値が不正です。階高2,500未満と、10,000を超える値は受付けません。", MsgBoxStyle.Critical, Me.Text)
            e.Cancel = True
        End If
    End Sub

    Private Sub TextBox6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox6.TextChanged
        HightCalc()
    End Sub

    ''' <summary>
    ''' Empty text is allowed; otherwise the value must lie in 100 to 1800 inclusive.
    ''' </summary>
    Private Sub TextBox6_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBox6.Validating
        If Me.TextBox6.Text <> "" Then

            If Val(Me.TextBox6.Text) < 100 Or Val(Me.TextBox6.Text) > 1800 Then
                MsgBox("補強板Ｈ寸法が不正です。100～1800までの値しか受付けません。", MsgBoxStyle.Critical, Me.Text)
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub TextBox7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox7.TextChanged
    End Sub

    ''' <summary>
    ''' The two checks give separate messages for too small and too large: 99 fails the first, 1801
    ''' fails the second, and 100 to 1800 pass. Empty text skips both.
    ''' </summary>
    Private Sub TextBox7_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBox7.Validating

        If Me.TextBox7.Text <> "" Then
            If Val(Me.TextBox7.Text) < 100 Then
                MsgBox("補強板Ｗ寸法が小さすぎます。W<100未満は受付けません。", MsgBoxStyle.Critical, Me.Text)
                e.Cancel = True
            End If
            If Val(Me.TextBox7.Text) > 1800 Then
                MsgBox("補強板Ｗ寸法が大きすぎます。W>1800以上は受付けません。", MsgBoxStyle.Critical, Me.Text)
                e.Cancel = True
            End If
        End If

    End Sub

    Private Sub TextBox11_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox11.TextChanged
        HightCalc()
    End Sub

    ''' <summary>
    ''' Only negative values are refused here; the key filter lets '-' through, so this is where a
    ''' value such as -5 is caught.
    ''' </summary>
    Private Sub TextBox11_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBox11.Validating
        If Me.TextBox11.Text <> "" Then
            If Val(Me.TextBox11.Text) < 0 Then
                MsgBox("不正な値です。", MsgBoxStyle.Critical, Me.Text)
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged
        HightCalc()
    End Sub

    ''' <summary>
    ''' Any value below 100 is refused, and there is no upper bound. Empty text is left alone.
    ''' </summary>
    Private Sub TextBox3_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBox3.Validating
        If Me.TextBox3.Text <> "" Then
            If Val(Me.TextBox3.Text) < 100 OrElse Val(Me.TextBox3.Text) < 0 Then
                MsgBox("不正な値です。", MsgBoxStyle.Critical, Me.Text)
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub TextBox10_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox10.TextChanged

    End Sub

End Class
