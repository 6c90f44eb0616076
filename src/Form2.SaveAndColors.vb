' Saves the form's settings to a file, enables, clears or tints its combo boxes as the user
' changes selections, and separately reads ten pen colour strings from the current user's
' registry. Save_Setting writes every text box and combo box to a .dat file whose path comes from
' FM2's folder and file fields, in a fixed order that any reader must mirror. The event handlers
' enable or clear dependent combo boxes and, while FM2's colour mode flag is set, tint the colour
' combo boxes from FM2.ColorType. GetJwwRegistColor fills its public structure only when the
' registry key exists.
Imports Microsoft.Win32

#Region "Form2"
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

#Region " 追加部分 "

#Region " 設定の保存 "
    ''' <summary>
    ''' Writes 34 lines: 13 text box strings, then 21 combo box indices, one value per line, so the
    ''' loading side must read them back in exactly this order; an unselected combo box is written
    ''' as -1.
    ''' </summary>
    Private Sub Save_Setting()
        'Formの設定状況を保存する

        Dim intFileNumber As Integer
        ' FreeFile returns the next file number not already in use by the VB file functions.
        intFileNumber = FreeFile()
        ' The path is a plain concatenation with no separator added, so strFoldName must already
        ' end with one; Output mode creates or truncates the file, and LockWrite stops other
        ' processes writing to it while it is open.
        Try
            '開くデータファイルの名前を作る
            FileOpen(intFileNumber, FM2.strFoldName & FM2.strFileName & ".dat", OpenMode.Output, , OpenShare.LockWrite)

            PrintLine(intFileNumber, TextBox1.Text)
            PrintLine(intFileNumber, TextBox2.Text)
            PrintLine(intFileNumber, TextBox3.Text)
            PrintLine(intFileNumber, TextBox6.Text)
            PrintLine(intFileNumber, TextBox7.Text)
            PrintLine(intFileNumber, TextBox10.Text)
            PrintLine(intFileNumber, TextBox11.Text)
            PrintLine(intFileNumber, TextBox12.Text)
            PrintLine(intFileNumber, TextBox13.Text)
            PrintLine(intFileNumber, TextBox14.Text)
            PrintLine(intFileNumber, TextBox15.Text)
            PrintLine(intFileNumber, TextBox16.Text)
            PrintLine(intFileNumber, TextBox17.Text)


            ' The index is saved rather than the item text, so reordering the items of any combo
            ' box changes what existing saved files mean.
            PrintLine(intFileNumber, ComboBox1.SelectedIndex)
            PrintLine(intFileNumber, ComboBox2.SelectedIndex)
            PrintLine(intFileNumber, ComboBox3.SelectedIndex)
            PrintLine(intFileNumber, ComboBox4.SelectedIndex)
            PrintLine(intFileNumber, ComboBox5.SelectedIndex)
            PrintLine(intFileNumber, ComboBox6.SelectedIndex)
            PrintLine(intFileNumber, ComboBox7.SelectedIndex)
            PrintLine(intFileNumber, ComboBox8.SelectedIndex)
            PrintLine(intFileNumber, ComboBox9.SelectedIndex)
            PrintLine(intFileNumber, ComboBox10.SelectedIndex)
            PrintLine(intFileNumber, ComboBox11.SelectedIndex)
            PrintLine(intFileNumber, ComboBox12.SelectedIndex)
            PrintLine(intFileNumber, ComboBox13.SelectedIndex)
            PrintLine(intFileNumber, ComboBox14.SelectedIndex)
            PrintLine(intFileNumber, ComboBox15.SelectedIndex)
            PrintLine(intFileNumber, ComboBox16.SelectedIndex)
            PrintLine(intFileNumber, ComboBox17.SelectedIndex)
            PrintLine(intFileNumber, ComboBox18.SelectedIndex)
            PrintLine(intFileNumber, ComboBox19.SelectedIndex)
            PrintLine(intFileNumber, ComboBox20.SelectedIndex)
            PrintLine(intFileNumber, ComboBox21.SelectedIndex)

        Catch Exp As Exception
            ' Any failure, such as a bad path or a locked file, is shown under the form's title
            ' and the method then returns normally, possibly leaving a partly written file.
            MessageBox.Show(Exp.Message, Me.Text)
        Finally
            ' FileClose with no argument closes every file opened through FileOpen, not only
            ' intFileNumber.
            FileClose()
        End Try
    End Sub
#End Region

    Private Sub CheckBox11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox11.CheckedChanged
        ' ComboBox11 and ComboBox12 are usable only while CheckBox11 is ticked; unticking keeps
        ' their current selections.
        If CheckBox11.Checked = True Then
            ComboBox11.Enabled = True
            ComboBox12.Enabled = True
        Else
            ComboBox11.Enabled = False
            ComboBox12.Enabled = False
        End If

    End Sub

    Private Sub ComboBox13_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox13.SelectedIndexChanged
        '分割の部分の選択でComboBox14の表示を変更

        Select Case ComboBox13.SelectedIndex
            ' Clearing ComboBox14 to -1 means a disabled box is saved as -1 by Save_Setting.
            Case 0, 1, 2
                ComboBox14.Enabled = False
                ComboBox14.SelectedIndex = -1
            ' Indices 3 and 4 enable ComboBox14. Every other index, including -1, disables and
            ' clears it.
            Case 3, 4
                ComboBox14.Enabled = True
            Case 5, 6, 7, 8
                ComboBox14.Enabled = False
                ComboBox14.SelectedIndex = -1
            Case Else
                ComboBox14.Enabled = False
                ComboBox14.SelectedIndex = -1
        End Select
    End Sub
    Private Sub CheckBox16_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' One handler serves seven colour combo boxes; the sender cast picks whichever box raised the
    ''' event.
    ''' </summary>
    Private Sub Color_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles ComboBox1.SelectedIndexChanged, _
            ComboBox2.SelectedIndexChanged, _
            ComboBox3.SelectedIndexChanged, _
            ComboBox5.SelectedIndexChanged, _
            ComboBox7.SelectedIndexChanged, _
            ComboBox10.SelectedIndexChanged, _
            ComboBox12.SelectedIndexChanged
        '色の選択部分の選択
        With FM2
            If .blnColorCahngeMode = True Then
                ' The index is offset by one, so item 0 takes ColorType(1) and item 2 takes
                ' ColorType(3); a cleared box (-1) takes ColorType(0).
                DirectCast(sender, ComboBox).BackColor = .ColorType(DirectCast(sender, ComboBox).SelectedIndex + 1)
            End If
        End With
    End Sub

#End Region

End Class

#End Region

#Region "GetJwwRegistColor  JWWの色情報を取得する"
'GetJwwRegistColor　JWWの色情報を取得する
Public Class GetJwwRegistColor
    Public Structure ColorInformation
        Public strColor00 As String
        Public strColor01 As String
        Public strColor02 As String
        Public strColor03 As String
        Public strColor04 As String
        Public strColor05 As String
        Public strColor06 As String
        Public strColor07 As String
        Public strColor08 As String
        Public strColor09 As String
    End Structure

    Public JwwColorType As ColorInformation

    ''' <summary>
    ''' True means the key was found and all ten fields were assigned.
    ''' </summary>
    Public Function GetColor() As Boolean
        Return GetRegistry()
    End Function

    Public Function GetRegistry() As Boolean
        Dim StageKey As RegistryKey
        ' Opened read-only under HKEY_CURRENT_USER; Nothing means the key does not exist, and
        ' JwwColorType then keeps its previous values.
        StageKey = Registry.CurrentUser.OpenSubKey("Software\Jw_cad\jw_win\Pen", False)

        If StageKey Is Nothing Then
            Return False
        End If

        ' A missing value yields Nothing, while a value stored as a non-string type, such as a
        ' DWORD, makes DirectCast throw InvalidCastException.
        JwwColorType.strColor00 = DirectCast(StageKey.GetValue("Color00"), String)
        JwwColorType.strColor01 = DirectCast(StageKey.GetValue("Color01"), String)
        JwwColorType.strColor02 = DirectCast(StageKey.GetValue("Color02"), String)
        JwwColorType.strColor03 = DirectCast(StageKey.GetValue("Color03"), String)
        JwwColorType.strColor04 = DirectCast(StageKey.GetValue("Color04"), String)
        JwwColorType.strColor05 = DirectCast(StageKey.GetValue("Color05"), String)
        JwwColorType.strColor06 = DirectCast(StageKey.GetValue("Color06"), String)
        JwwColorType.strColor07 = DirectCast(StageKey.GetValue("Color07"), String)
        JwwColorType.strColor08 = DirectCast(StageKey.GetValue("Color08"), String)
        JwwColorType.strColor09 = DirectCast(StageKey.GetValue("Color09"), String)

        StageKey.Close()

        Return True
    End Function
End Class
#End Region
