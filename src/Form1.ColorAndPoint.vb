' Tints ComboBox10 with its selected item's color while color-change mode is on, and declares a
' point with two coordinates and a short value.
Option Explicit On
Imports System

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Dim FM1 As New S_tenkaiClass
    Private jwc_Array As New jwc_tenp_read

    Private Sub ComboBox10_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox10.SelectedIndexChanged
        With FM1
            If .blnColorCahngeMode = True Then
                ' SelectedIndex starts at 0 but ColorType is read from 1, so the first item (index
                ' 0) takes ColorType(1).
                CType(sender, ComboBox).BackColor = .ColorType(CType(sender, ComboBox).SelectedIndex + 1)
            End If
        End With
    End Sub

    Public Structure Point
        Dim dblX As Double
        Dim dblY As Double
        Dim shtInfomation As Short
    End Structure

End Class
