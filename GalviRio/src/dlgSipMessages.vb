''' <summary>
''' The fourteen message dialogs of frmEmulator, each listing the fields its message sends.
''' </summary>
Public Class dlgPatronStatus
    Inherits dlgSipFields
    ''' <summary>
    ''' The Field calls run in this order both when the dialog is shown and when OK is pressed, so
    ''' the first call binds txt0 to AO, the second txt1 to AA, and so on. Reordering the calls, or
    ''' making one conditional, would write a box back into a different global.
    ''' </summary>
    Protected Overrides Sub Fields()
        Text = "Patron Status (23)"
        ' AO, AA and AC are the same globals used by most of these dialogs. A value saved here
        ' appears in Check Out, Check In and the rest the next time they become visible.
        Field("AO Institution ID", AO)
        Field("AA Patron identifier", AA)
        Field("AC Terminal password", AC)
        Field("AD Patron password", AD)
    End Sub
End Class

''' <summary>
''' Three fields leave Index at 3, so the client height becomes 3 * 28 + 51 = 135 pixels.
''' </summary>
Public Class dlgLogin
    Inherits dlgSipFields
    Protected Overrides Sub Fields()
        Text = "Login (93)"
        Field("CN Login user ID", CN)
        Field("CO Login password", CO)
        Field("CP Location code", CP)
    End Sub
End Class

Public Class dlgCheckout
    Inherits dlgSipFields
    Protected Overrides Sub Fields()
        Text = "Check Out (11)"
        Field("AO Institution ID", AO)
        Field("AA Patron identifier", AA)
        Field("AB Item identifier", AB)
        Field("AC Terminal password", AC)
        Field("AD Patron password", AD)
    End Sub
End Class

Public Class dlgCheckIn
    Inherits dlgSipFields
    Protected Overrides Sub Fields()
        Text = "Check In (09)"
        Field("AP Current location", AP)
        Field("AO Institution ID", AO)
        Field("AB Item identifier", AB)
        Field("AC Terminal password", AC)
    End Sub
End Class

Public Class dlgBlockPatron
    Inherits dlgSipFields
    Protected Overrides Sub Fields()
        Text = "Block Patron (01)"
        Field("AO Institution ID", AO)
        Field("AL Blocked card message", AL)
        Field("AA Patron identifier", AA)
        Field("AC Terminal password", AC)
    End Sub
End Class

Public Class dlgPatronInfo
    Inherits dlgSipFields
    Protected Overrides Sub Fields()
        Text = "Patron Information (63)"
        Field("AO Institution ID", AO)
        Field("AA Patron identifier", AA)
        Field("AD Patron password", AD)
    End Sub
End Class

Public Class dlgFeePaid
    Inherits dlgSipFields
    ''' <summary>
    ''' The three types are sent untagged and unpadded: 2, 2 and 3 characters.
    ''' </summary>
    Protected Overrides Sub Fields()
        Text = "Fee Paid (37)"
        ' OK stores each box's text exactly as typed. Field checks neither the 2 or 3 character
        ' width nor which characters are used.
        Field("Fee type (2)", FeeType)
        Field("Payment type (2)", PaymentType)
        Field("Currency type (3)", CurrencyType)
        Field("BV Fee amount", BV)
        Field("AO Institution ID", AO)
        Field("AA Patron identifier", AA)
        Field("CG Fee identifier", CG)
        ' The module qualifier makes the write-back target modGlobals.BK, even if another BK is in
        ' closer scope.
        Field("BK Transaction ID", modGlobals.BK)
    End Sub
End Class

Public Class dlgItemInfo
    Inherits dlgSipFields
    Protected Overrides Sub Fields()
        Text = "Item Information (17)"
        Field("AO Institution ID", AO)
        Field("AB Item identifier", AB)
        Field("AC Terminal password", AC)
    End Sub
End Class

''' <summary>
''' With only two fields, Index ends at 2 and the client height is 2 * 28 + 51 = 107.
''' </summary>
Public Class dlgEndPatron
    Inherits dlgSipFields
    Protected Overrides Sub Fields()
        Text = "End Patron Session (35)"
        Field("AO Institution ID", AO)
        Field("AA Patron identifier", AA)
    End Sub
End Class

Public Class dlgItemStatusUpdate
    Inherits dlgSipFields
    Protected Overrides Sub Fields()
        Text = "Item Status Update (19)"
        Field("AO Institution ID", AO)
        Field("AB Item identifier", AB)
        Field("AC Terminal password", AC)
        Field("CH Item properties", CH)
    End Sub
End Class

Public Class dlgPatronEnable
    Inherits dlgSipFields
    Protected Overrides Sub Fields()
        Text = "Patron Enable (25)"
        Field("AO Institution ID", AO)
        Field("AA Patron identifier", AA)
    End Sub
End Class

Public Class dlgHold
    Inherits dlgSipFields
    ''' <summary>
    ''' With ten fields, the last label sits at y = 15 + 9 * 28 = 267 and the client height is 10 *
    ''' 28 + 51 = 331.
    ''' </summary>
    Protected Overrides Sub Fields()
        Text = "Hold (15)"
        ' Like every other box, hold mode is free text. The label lists the expected values, but
        ' nothing here limits the entry to them.
        Field("Hold mode (+ - S)", HoldMode)
        Field("BW Expiration date", BW)
        Field("BS Pickup location", BS)
        Field("BY Hold type", BY)
        Field("AO Institution ID", AO)
        Field("AA Patron identifier", AA)
        Field("AB Item identifier", AB)
        Field("AJ Title identifier", AJ)
        Field("AC Terminal password", AC)
        Field("BO Fee acknowledged", BO)
    End Sub
End Class

Public Class dlgRenew
    Inherits dlgSipFields
    Protected Overrides Sub Fields()
        Text = "Renew (29)"
        Field("AO Institution ID", AO)
        Field("AA Patron identifier", AA)
        Field("AD Patron password", AD)
        Field("AB Item identifier", AB)
    End Sub
End Class

Public Class dlgRenewAll
    Inherits dlgSipFields
    Protected Overrides Sub Fields()
        Text = "Renew All (65)"
        Field("AO Institution ID", AO)
        Field("AA Patron identifier", AA)
        Field("AD Patron password", AD)
        Field("AC Terminal password", AC)
        ' BO is the same global that the Hold dialog edits, so accepting here also changes what
        ' Hold shows next.
        Field("BO Fee acknowledged", BO)
    End Sub
End Class
