' Starts a background STA thread that builds the program's forms into Module1's shared fields and
' runs a message loop with Module1.Remote as its main form. COM_Thread_Start holds the caller
' until COM_form_shown is True, so the forms exist before the caller goes on.
Imports System.Threading

Module COM_Thread
    Public threadA As Thread

    Public Sub COM_Thread_Start()

        threadA = New Thread(AddressOf COM_ThreadMethod)
        ' Set the thread to be an STA thread.
        threadA.SetApartmentState(ApartmentState.STA)
        ' A background thread does not keep the process alive once the foreground threads end.
        threadA.IsBackground = True
        threadA.Name = "SWX610_COM_Thread"
        threadA.Start()

        ' Spins without sleeping until COM_form_shown becomes True. This module never sets that
        ' flag itself.
        Do While COM_form_shown = False

        Loop

    End Sub

    Private Sub COM_ThreadMethod()
        ' Every form is constructed here, on the STA thread that later runs the message loop.
        Module1.NETIMPRESSFile = New formNETIMPRESSFile
        Module1.Check_Sum = New formCheck_Sum
        Module1.Block = New formBlock
        Module1.YMN_exec = New formYMN_exec
        Module1.frmProbeSelect = New formProbeSelect
        Module1.D_File = New formD_File
        Module1.DEV_FUNC = New formDEV_FUNC
        Module1.File = New formFile
        Module1.Remote = New formRemote
        Module1.frmFind = New formFind
        Module1.passwd = New formpasswd
        Module1.frmLogSetting = New formLogSetting
        Module1.frmPurgeLogFile = New formPurgeLogFile
        Module1.frmTime = New formTime
        Module1.frmTreeView = New formTreeView
        Module1.FUNC123 = New formFUNC123
        Module1.KEY10 = New formKEY10
        Module1.Licence_list = New formLicence_list
        Module1.Time_Out_Frm = New formTime_Out_Frm
        Module1.univ_cmd = New formuniv_cmd
        Module1.WAIT_DISP = New formWAIT_DISP

        Module1.frmLCDBackLight = New frmBacklight
        Module1.BlockConfig = New frm_BlockConfig

        Module1.CANSetting = New formCANSetting
        Module1.CANFDSetting = New formCANFDSetting
        Module1.SetSDSerial = New frmSerialSet("CF3")
        Module1.frmDIOControl = New formDIOControl

        Module1.frmTreeView.RootAdd("AFM700")

        ' Both forms are set to Minimized before Application.Run shows Remote.
        Module1.Remote.WindowState = FormWindowState.Minimized
        Module1.frmTreeView.WindowState = FormWindowState.Minimized

        ' Application.Run blocks until Remote closes, so the call after it runs only when the loop
        ' ends.
        Application.Run(Module1.Remote)
        GC.KeepAlive(threadA)

    End Sub

End Module
