' Shared Win32 window declarations and program-wide constants: file names and extensions, the temp
' subfolder used for undo snapshots, minimum diagram object sizes, drawing colors and SetWindowPos
' flags. Other modules concatenate the path constants directly, so their trailing characters
' matter.
Option Strict Off
Option Explicit On 
Imports VB = Microsoft.VisualBasic
Module modGlobal
    ' ESTA FUNCION LA NECESITO PORQUE EL PROPIO GRAFICOS 2000 NO ME FUNCIONA.
    Public Declare Function SetWindowPos Lib "user32" (ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
    ''' <summary>
    ''' Takes an nCmdShow value such as SW_SHOWNORMAL.
    ''' </summary>
    Public Declare Function ShowWindow Lib "user32" (ByVal hwnd As Integer, ByVal nCmdShow As Integer) As Integer

    Public Const FORMAT_SIGNATURE As String = "HSM V0.1"

    Public Const FILE_LOG As String = "c:\HSM.log"
    Public Const FILE_ERR As String = "HSM_ERR.log"

    ''' <summary>
    ''' Ends with a backslash so a file name can be appended directly after the temp path.
    ''' </summary>
    Public Const TMP_SUBDIR As String = "$hsm\"
    ''' <summary>
    ''' Equals the largest value a 32-bit Integer can hold.
    ''' </summary>
    Public Const MAX_LONG As Integer = 2147483647

    'Constantes que definen el tamaño de los objetos del diagrama
    Public Const MIN_NODE_WIDTH As Single = 180.0#
    Public Const MIN_NODE_HEIGHT As Single = 140.0#
    Public Const SMALL_NODE_W_H As Single = 160.0#
    ''' <summary>
    ''' Derived sizes: half of 160 is 80 and double is 320.
    ''' </summary>
    Public Const SMALL_NODE_W_H_d2 As Single = SMALL_NODE_W_H / 2
    Public Const SMALL_NODE_W_H_p2 As Single = SMALL_NODE_W_H * 2
    Public Const MIN_TO_ADJUST_POLYLINE As Single = 75.0!

    ''' <summary>
    ''' Declared as Short, so it must stay within -32768..32767.
    ''' </summary>
    Public Const REPOSITORY_MAX_ITEMS As Short = 1024

    Public Const FILE_HSM_EXT As String = "HSM"
    Public Const FILE_HSM_FLT As String = "Hsm Files(*.HSM)|*.hsm"
    Public Const DEF_DOC_NAME As String = "HSM_"
    ''' <summary>
    ''' Extension of the undo snapshots, written and looked for after their six-digit number.
    ''' </summary>
    Public Const FILE_UNDO_EXT As String = "UND"

    Public Const READY_TO_RECEIVE As String = "**Ready To receive**"


    Public Const INIT_NODE_DRAW_COLOR As Integer = 255
    Public Const STATE_NODE_DRAW_COLOR As Integer = 16711680
    Public Const PROCESS_NODE_DRAW_COLOR As Integer = &HFF7FFF
    Public Const LINK_NOT_ENTRY_EXIT As Integer = &H7F00
    Public Const LABEL_NODE_DRAW_COLOR As Integer = &HA0A0A0
    Public Const LABEL_IN_NODE_FILL_COLOR As Integer = &HFFDF
    Public Const LABEL_OUT_NODE_FILL_COLOR As Integer = &HDFFF
    Public Const LABEL_UNDET_NODE_FILL_COLOR As Integer = &HCFCF

    Public Const REMARK_NODE_DRAW_COLOR As Integer = 65280
    Public Const AND_NODE_DRAW_COLOR As Integer = 0
    Public Const ERROR_COLOR As Integer = &H7F7F
    Public Const ERROR_WIDTH As Short = 4
    Public Const TRANSITION_NODE_FORE_COLOR As Integer = &H3F007F
    Public Const TRANSITION_NODE_DRAW_COLOR As Integer = &HCFCFCF


    Public Const TEXT_LOCKED As Integer = &HF0FFFF
    Public Const TEXT_UNLOCKED As Integer = &HFFFFFF

    Public Const HWND_NOTOPMOST As Short = -2
    Public Const HWND_TOPMOST As Short = -1
    Public Const SWP_SHOWWINDOW As Short = 64
    Public Const SWP_NOMOVE As Short = &H2S
    Public Const SWP_NOSIZE As Short = &H1S
    ''' <summary>
    ''' Combined flags 64 Or 2 Or 1 give 67, which shows the window without moving or resizing it.
    ''' </summary>
    Public Const SWP_SHOWWIN_NOMOV_NOSIZ As Integer = SWP_SHOWWINDOW Or SWP_NOMOVE Or SWP_NOSIZE
    Public Const SW_SHOWNORMAL As Short = 1
End Module
