' Stand-in for the driver of the Jamex coin and card acceptor (frmCoin's CoinMode Jamex), whose
' protocol is not part of this program. It holds no money of its own: only a test's Insert puts
' coins in, and from then on the acceptor is online. Coins stay held until frmCoin debits them
' (the acceptor keeps that much) or refunds them. GetLiveValue and GetLastValue both read the
' amount held, as the acceptor's balance.
Public Class FrmCoinJamex
    Inherits System.Windows.Forms.Form

    Private Held As Decimal = 0

    Public ReadOnly Property Online As Boolean = False

    ''' <summary>Coins worth amount dropped into the acceptor.</summary>
    Public Sub Insert(ByVal amount As Decimal)
        _Online = True
        Held += amount
    End Sub

    ''' <summary>The amount inserted and still held.</summary>
    Public Function GetLiveValue() As Double
        Return Held
    End Function

    ''' <summary>The balance last read from the acceptor: the amount held.</summary>
    Public Function GetLastValue() As Decimal
        Return Held
    End Function

    ''' <summary>Everything held goes back to the patron.</summary>
    Public Sub GiveRefund()
        Held = 0
    End Sub

    ''' <summary>The acceptor keeps amt of what is held; the rest stays held.</summary>
    Public Sub Debit(ByVal amt As Decimal)
        Held -= amt
    End Sub
End Class
