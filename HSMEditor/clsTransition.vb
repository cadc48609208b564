Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Friend Class clsTransition
    '------------------------------------'
    '   T R A N S I T I O N   O B J E C T
    '   +-------------------------------+
    ''' <summary>
    ''' No lleva ni prioridad, ni condición porque aún no se ha realizado el mini
    ''' Es importante establecer la prioridad, según la posición en la Colección
    ''' </summary>
    ''' <remarks></remarks>
    '------------------------------------'
    ' C O N S T R U C T O R : no lo hay o lo implementamos a la inversa(con parámetros)
    '------------------------------------'
    ' P R O P I E D A D E S 
    '------------------------------------'
    Private oStateDest As clsState
    Private sStateDest As String
    Private sAndKeyName As String
    Private lPriority As Integer
    Private sCondition As String
    Private sMeallyAction As String
    Private bSelfEntryExit As Boolean
    '------------------------------------'
    ' M E T O D O S  P Ú B L I C O S
    '------------------------------------'
    Public Sub SetTransitionData(ByRef priority As Integer, ByRef condition As String, ByRef meallyAction As String, ByRef andKeyName As String, Optional ByRef stateDest As String = Nothing, Optional ByRef selfEntryExit As Boolean = True)
        lPriority = priority
        sCondition = condition
        sMeallyAction = meallyAction
        ' A state destination takes precedence and clears an AND key stored before. The AND key
        ' is stored only when stateDest is empty. When both are empty, neither destination field
        ' nor bSelfEntryExit is changed.
        If Len(stateDest) <> 0 Then '-> Los estados tienen preferencia sobre los and 
            sStateDest = stateDest
            sAndKeyName = vbNullString
            bSelfEntryExit = selfEntryExit
        Else
            If Len(andKeyName) <> 0 Then
                sAndKeyName = andKeyName
                ' Any selfEntryExit passed in is ignored when the destination is an AND key.
                bSelfEntryExit = True
            End If
        End If
    End Sub
    Public Function GenTransList(Optional ByRef bOriginIsState As Boolean = True) As String
        ' Each field is written as a tag followed by its value passed through LeadingSpcCrLf. The
        ' priority is formatted as a plain number, so 2 becomes "2".
        GenTransList = "[Priority]" & modLib_StringHandling.LeadingSpcCrLf(VB6.Format(lPriority, ""), 1)
        ' An AND key is kept only while no state destination was set after it, and is then written
        ' as the destination.
        If Len(sAndKeyName) <> 0 Then
            GenTransList = GenTransList & "[Dest]" & modLib_StringHandling.LeadingSpcCrLf(sAndKeyName, 1)
        Else
            GenTransList = GenTransList & "[Dest]" & modLib_StringHandling.LeadingSpcCrLf(sStateDest, 1)
        End If
        GenTransList = GenTransList & "[Condition]" & modLib_StringHandling.LeadingSpcCrLf(sCondition, 1) & "[MeallyAct]" & modLib_StringHandling.LeadingSpcCrLf(sMeallyAction, 1)
        '-> La autotransición no existiría en el caso de salir de un and o el dest es un estado
        If bOriginIsState Then
            GenTransList = GenTransList & "[SelfTrans]" & modLib_StringHandling.LeadingSpcCrLf(CStr(IIf(bSelfEntryExit, "Y", "N")), 1)
        End If
    End Function
    Private Sub Class_Terminate_Renamed()
        oStateDest = Nothing
    End Sub
End Class
