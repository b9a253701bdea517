' Dialog for choosing a TCK delay from 0 to max and passing it to Remote.F131_Exec.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Public Class frmTCKDelay
    Inherits System.Windows.Forms.Form

    Public Sub New(ByVal now As String, ByVal max As Integer)

        Dim i As Integer

        '僐僐偱 Windows 僼僅乕儉 僨僓僀儞僫偱昚梡偝傟傞 Visual Basic 僼僅乕儉傪弶婥壔偑昉偹傜傟傑偡乛

        InitializeComponent()

        ' Items run from "0" to max, so each index equals its value; a max below zero leaves the
        ' list empty.
        For i = 0 To max
            cmbTCK.Items.Add(i.ToString)
        Next

        cmbTCK.SelectedItem = now

        '僐僐偵弶婜壔悢妎傪捛壛偟偰壓偝偄乛


    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        '僇乕僜儖傪柍尦戙傢傝偵傟囲偝偹偰偮偐偐偢偩傔偩(・_・)側庤懐偟
        Me.Cursor = Cursors.WaitCursor

        ' With no selection nothing is sent and the dialog stays open.
        If cmbTCK.SelectedIndex < 0 Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        Remote.F131_Exec(cmbTCK.SelectedIndex)

        Me.Close()

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
