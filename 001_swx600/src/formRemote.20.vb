' Reacts to the target interface choice on the remote form: picking CAN, CAN-FD or another
' interface decides which bit-timing or baud rate controls are shown, and the CAN settings button
' opens a modal dialog for extended timing. Both handlers clear current bit rate selections and
' end with Refresh and iEdit_set, so the form redraws and that shared routine runs after each
' change. flg_CAN_Load_Phase is held False only while CAN_Para_set loads parameters for the chosen
' type.
Imports System.Globalization.CultureInfo
Imports System.Net.Sockets
Imports System.Math

Partial Friend Class formRemote
    Inherits System.Windows.Forms.Form

#Region " Cmd Widget "
    Private Sub TgtInterfaceType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TgtInterfaceType.SelectedIndexChanged
        Dim InterfaceType As String
        Dim Index As Integer

        InterfaceType = TgtInterfaceType.SelectedItem
        Index = TgtInterfaceType.SelectedIndex

        ' Both bit rate selections are cleared before any branch, so switching interface never
        ' keeps a bit rate picked for the previous type; for a non-CAN interface they simply stay
        ' cleared.
        CAN_BaudRate_1.SelectedIndex = -1
        CAN_BaudRate_2.SelectedIndex = -1

        Select Case InterfaceType
            Case "CAN"
                InterfaceBaudRateList_0.Visible = False
                InterfaceBaudRateList_1.Visible = False
                InterfaceBaudRateList_2.Visible = False
                lblBaudrate.Visible = False

                CANFrame.Visible = True
                CAN_BaudRate_2.Visible = False
                lbl_CAN_Header.Visible = False
                lbl_Bitrate_2.Visible = False
                lbl_sampl_2.Visible = False
                lbl_SJW_2.Visible = False
                lbl_CAN_Data.Visible = False
                Sampling_2.Visible = False
                txt_F_SJW.Visible = False
                lbl_F_Tseg_1.Visible = False
                lbl_F_Tseg_2.Visible = False
                Data_Para.Visible = False

                ' Plain CAN shows only the header-phase controls, so the data-phase labels,
                ' Data_Para, GroupBox23 and cmbPOFF are hidden, and cmbPOFF is also disabled.
                cmbPOFF.Enabled = False
                cmbPOFF.Visible = False
                Label30.Visible = False       'CD_data:201115----Change for InfNo:81
                ' The flag is False only for the duration of CAN_Para_set and is set back to True
                ' right after, so it reads True again once loading ends.
                flg_CAN_Load_Phase = False
                Call CAN_Para_set(InterfaceType)
                flg_CAN_Load_Phase = True
                GroupBox23.Visible = False

            Case "CAN-FD"
                InterfaceBaudRateList_0.Visible = False
                InterfaceBaudRateList_1.Visible = False
                InterfaceBaudRateList_2.Visible = False
                lblBaudrate.Visible = False

                CANFrame.Visible = True
                CAN_BaudRate_2.Visible = True
                lbl_CAN_Header.Visible = True
                lbl_Bitrate_2.Visible = True
                lbl_sampl_2.Visible = True
                lbl_SJW_2.Visible = True
                lbl_CAN_Data.Visible = True
                Sampling_2.Visible = True
                txt_F_SJW.Visible = True
                lbl_F_Tseg_1.Visible = True
                lbl_F_Tseg_2.Visible = True
                Data_Para.Visible = True

                cmbPOFF.Enabled = True
                cmbPOFF.Visible = True
                Label30.Visible = True  'CD_data:201115----Change for InfNo:81
                flg_CAN_Load_Phase = False
                Call CAN_Para_set(InterfaceType)
                flg_CAN_Load_Phase = True

                GroupBox23.Visible = True
            Case Else
                CANFrame.Visible = False
                lblBaudrate.Visible = True
                ' Index is the position in the interface list, not the item text; an index other
                ' than 0, 1 or 2 matches no case and leaves the three baud rate lists with
                ' whatever visibility they already had.
                Select Case Index
                    'CD_date: 050525 ----> initial setup of baudrate
                    Case 0
                        InterfaceBaudRateList_0.Visible = True
                        InterfaceBaudRateList_1.Visible = False
                        InterfaceBaudRateList_2.Visible = False
                    Case 1
                        InterfaceBaudRateList_0.Visible = False
                        InterfaceBaudRateList_1.Visible = True
                        InterfaceBaudRateList_2.Visible = False
                    Case 2
                        InterfaceBaudRateList_0.Visible = False
                        InterfaceBaudRateList_1.Visible = False
                        InterfaceBaudRateList_2.Visible = True
                End Select
        End Select
        ' Runs for every interface type, after all visibility changes are done.
        Refresh()
        iEdit_set()
    End Sub
    Private Sub btn_CANSetting_Click(sender As Object, e As EventArgs) Handles btn_CANSetting.Click

        Dim InterfaceType As String
        InterfaceType = TgtInterfaceType.SelectedItem
        Dim result As System.Windows.Forms.DialogResult
        Select Case InterfaceType
            Case "CAN"
                CANSetting.StartPosition = FormStartPosition.CenterParent
                result = CANSetting.ShowDialog()
            Case "CAN-FD"
                CANFDSetting.StartPosition = FormStartPosition.CenterParent
                result = CANFDSetting.ShowDialog()
        End Select
        ' If the interface is neither CAN nor CAN-FD, no dialog opens and result keeps its default
        ' value, which is not OK, so the handler returns with nothing changed; cancelling or
        ' closing the dialog returns the same way.
        If result <> DialogResult.OK Then
            Exit Sub
        End If
        ' Once a dialog is accepted, the extended flag is set and the header bit rate and sampling
        ' combos are cleared; for CAN-FD the data-phase combos and CANFD_Extended_Setting_Flg are
        ' handled the same way.
        CAN_Extended_Setting_Flg = True

        CAN_BaudRate_1.SelectedIndex = -1
        Sampling_1.SelectedIndex = -1
        If InterfaceType = "CAN-FD" Then
            CANFD_Extended_Setting_Flg = True
            CAN_BaudRate_2.SelectedIndex = -1
            Sampling_2.SelectedIndex = -1
        End If

        Refresh()
        iEdit_set()
    End Sub
#End Region

End Class
