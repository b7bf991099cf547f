''' <summary>
''' Driver of the Jamex coin and card acceptor, the second kind frmCoin can run (CoinMode Jamex).
''' The Jamex protocol is not part of this program, so this acceptor never answers: it holds no
''' money, refunds nothing and takes no debit.
''' </summary>
Public Class FrmCoinJamex
    Inherits System.Windows.Forms.Form

    Public ReadOnly Property Online As Boolean = False

    Public Function GetLiveValue() As Double
        Return 0
    End Function

    Public Function GetLastValue() As Decimal
        Return 0
    End Function

    Public Sub GiveRefund()
    End Sub

    Public Sub Debit(ByVal amt As Decimal)
    End Sub
End Class
