''' <summary>
''' Holds module-wide members: one instance each of ClassDB, ClassSMTP, ClassAlert, ClassCall,
''' ClassLog and ClassMessage, two .wav paths in the application folder, an enum of timeout kinds,
''' and a holder for status, heart and breath integers.
''' </summary>
Module NORVEVEL

    Friend Enum AlertedEventArgs
        LeaveTimeOut
        StayTimeOut
        BreathOverTimeOut
        BreathUnderTimeOut
        HeartOverTimeOut
        HeartUnderTimeOut
        ReturnHeartAlertTimeOut
        ReturnBreathAlertTimeOut
    End Enum
    Friend Class ReceivedDataEventArgs
        Public Status As Integer
        Public Heart As Integer
        Public Breath As Integer
    End Class

    Public clsDB As New ClassDB
    Public clsSMTP As New ClassSMTP
    Public clsAlert As New ClassAlert
    Public clsCall As New ClassCall
    Public clsLog As New ClassLog
    Public clsMessage As New ClassMessage
    Public mgAlertSound As String = My.Application.Info.DirectoryPath & "\Sound1.wav"
    Public mgCallSound As String = My.Application.Info.DirectoryPath & "\Sound2.wav"

End Module
