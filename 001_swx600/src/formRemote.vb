' Holds the status-bar controls and the form-wide state for a remote-connection window: socket and
' TCP handler references, format and baud-rate option arrays, universal-mode command history, and
' Boolean mode flags.
Option Strict Off
Option Explicit On


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class formRemote
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' WithEvents lets methods of this class attach to these status-strip controls' events through
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip2 As System.Windows.Forms.StatusStrip
    Friend WithEvents TSSL_Comm As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TSSL_Link As System.Windows.Forms.ToolStripStatusLabel

    Public Dev_mode As Short 'デバイスモードの取得用変数
    Public Comm_Err As Short 'エラーの有無により通信が可能か判定
    ''' <summary>
    ''' Declared without bounds, this array stays Nothing until it is assigned or ReDim'd, so code
    ''' must create it before indexing.
    ''' </summary>
    Public WinSock1 As WinSock()
    Public tcphandler As TcpClientHandler
    Dim INIFILE As String
    Dim sFormat() As String, cFormat() As String
    Dim sUART_Baud() As String, sCSI_Baud() As String
    Dim cUART_Baud() As String, cCSI_Baud() As String

    Private UNIV_Univ_mode As Short    'ユニバーサルモードの終了用
    Dim Comment12 As String
    Private univcmd_file() As String    'ユニバーサルのコマンドのセーブ
    ''' <summary>
    ''' As a Short, this count cannot exceed 32767.
    ''' </summary>
    Private Univcmdfile_Cnt As Short 'Univcmdfile()の要素数
    Private Univcmd_Log As String 'ユニバーサル"LOG"ボタン用
    Private WaitCnt As Integer 'Echowaitの際のカウント

    ''' <summary>
    ''' Ping implements IDisposable, so a created instance should be disposed when the form closes.
    ''' </summary>
    Dim mainPing As System.Net.NetworkInformation.Ping 'お問い合わせ時のPing用変数

    Private CANFrequncy As Integer 'CAN設定時のFrequncyの値計算用

    '20231026 CAN設定bit変更关联变量
    Private SettingFlg As Boolean '设置SLD文件的标记：true 1.0 false 2.0
    Private fromManual As Boolean 'comboボタン切り替えの判定（true manual false preset）

    '20240528設定時の操作禁止項目 
    Dim fromCrtSetTgt1 As Boolean    '1:設定時 0:設定時でない

End Class
