' Program entry point plus shared globals. Main builds the version string from the executable's
' file version and reads the command line. It then opens a file or an empty document in a new main
' form, or passes the file to an already running instance and ends the process. The hidden-process
' action does nothing, so Main returns and the program exits.
Imports VB = Microsoft.VisualBasic
Module modMain
    Public cMax As clsLib_OptCMax
    Public linkInst As frmLib_LinkInstance
    Public mainFrm As frmMain
    Public prIns As New clsLib_PrevInstance
    Public helpFile As String
    Public sVersion As String


    <STAThread()> _
    Sub Main()
        Dim co As New clsCmdLine

        sVersion = CStr(FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FileMajorPart) + "." + CStr(FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FileMinorPart) + "r" + CStr(FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FileBuildPart) + "." + CStr(FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FilePrivatePart)
        co.ProcessCmdLine()
        Select Case co.action
            Case clsCmdLine.tipoCmdLineActionList.CLAL_OPEN_FILE
                mainFrm = New frmMain
                mainFrm.InitMainFrm(co.fileToOpen, False)
                System.Windows.Forms.Application.Run(mainFrm)

            Case clsCmdLine.tipoCmdLineActionList.CLAL_OPEN_FILE_IN_PREV_INSTANCE
                ' End stops the process at once, so no form is shown by this instance.
                prIns.ProcessNewInstances((co.fileToOpen))
                End
            Case clsCmdLine.tipoCmdLineActionList.CLAL_OPEN_NEW_EMPTY
                mainFrm = New frmMain

                mainFrm.InitMainFrm("", True)
                System.Windows.Forms.Application.Run(mainFrm)
            Case clsCmdLine.tipoCmdLineActionList.CLAL_HIDDEN_PROCESS
                '   Reservado para el futuro.
        End Select
    End Sub

    ''' <summary>
    ''' Holds Boolean enable flags for editor commands, a selection flag, and the next node and line
    ''' types taken from clsGrafo.
    ''' </summary>
    Public Structure typeButtonsConf
        Dim ena_sav As Boolean
        Dim ena_pri As Boolean
        Dim ena_pre As Boolean
        Dim ena_cut As Boolean
        Dim ena_cop As Boolean
        Dim ena_pas As Boolean
        Dim ena_fin As Boolean
        Dim ena_und As Boolean
        Dim ena_rdo As Boolean
        Dim ena_edit As Boolean
        Dim nextNode As clsGrafo.tipoNextNodo
        Dim nextLine As clsGrafo.tipoNextLine
        Dim sel_val As Boolean
    End Structure

End Module
