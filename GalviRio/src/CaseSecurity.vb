''' <summary>
''' Polls input pin C7 and opens frmCaseSecurity when a debounced reading falls from True to False
''' while Enabled is set. Check must be called repeatedly, and it does nothing while the IO device
''' is offline or neither case-opener option is on.
''' </summary>
Module CaseSecurity

    Friend Property ILSonline As Boolean = True

    Private _Enabled As Boolean = True

    Public Property Enabled As Boolean
        Set(Value As Boolean)
            _Enabled = Value
            ' The LED on pin C6 is driven to the inverse of Enabled.
            OutputPin(IOpin.C6_led, Not Enabled)
        End Set

        Get
            Return _Enabled
        End Get
    End Property

    Private Previous As Boolean = True
    Private Debounce As Boolean = True

    Sub Check()
        If IOmod.DeviceOnline = False Then Exit Sub
        If Opt.CaseOpener.AfterPayment = False And Opt.CaseOpener.DuringCheckOut = False Then Exit Sub

        Dim status As Boolean
        status = InputPin(IOpin.C7)
        ' A new reading is only accepted once a second call sees the same value. For the sequence
        ' True, False, False, the first False only updates Debounce, and the second False shows
        ' the form.
        If status <> Debounce Then
            Debounce = status
            Exit Sub

        Else

            If status = False And Previous = True AndAlso Enabled Then
                frmCaseSecurity.Show()
            End If

            Previous = status

        End If

    End Sub

End Module
