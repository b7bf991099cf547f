''' <summary>
''' Stand-in for the DLP-design USB I/O board, the older alternative to the Delcom boards (used
''' only when Master.DLPsupport is set). Its driver and command set are not part of this program, so no DLP
''' board is ever opened: DlpOpen returns False and IOmod falls through as with no board. Pin
''' numbers are those of IOmod.IOpin. It is a class of Shared members, not a Module, so its IOpin
''' does not clash with IOmod.IOpin.
''' </summary>
Public NotInheritable Class DLPmod
    Public Enum IOpin As Integer
        A2 = IOmod.IOpin.A2_Future
        A3 = IOmod.IOpin.A3_ac_mag_side
        A4 = IOmod.IOpin.A4_dc_mag_side
        A5 = IOmod.IOpin.A5_motor_magmover
        B0 = IOmod.IOpin.B0_ultrasonic_trigger
        B4 = IOmod.IOpin.B4_ac_mag_bottom
        B5 = IOmod.IOpin.B5_dc_mag_bottom
        C0 = IOmod.IOpin.C0_end_of_travel_front
        C1 = IOmod.IOpin.C1_end_of_travel_rear
        C2 = IOmod.IOpin.C2_person_detector
        C3 = IOmod.IOpin.C3_lock1
        C4 = IOmod.IOpin.C4_lock2
        C5 = IOmod.IOpin.C5
        C6 = IOmod.IOpin.C6_led
        C7 = IOmod.IOpin.C7
    End Enum

    Private Shared IsOpen As Boolean = False

    Public Shared Function DlpOpen() As Boolean
        IsOpen = False
        Return IsOpen
    End Function

    Public Shared Sub DlpClose()
        IsOpen = False
    End Sub

    Public Shared Sub DlpOutputPin(ByVal Pin As Integer, ByVal OnOff As Boolean)
    End Sub

    ''' <summary>Success is False when no board answered.</summary>
    Public Shared Function DlpInputPin(ByVal Pin As Integer, ByRef Success As Boolean) As Boolean
        Success = IsOpen
        Return False
    End Function

    Public Shared Function DlpAnalog(ByVal Channel As Integer) As Integer
        Return 0
    End Function

    Public Shared Sub DlpCyclePort()
    End Sub
End Class
