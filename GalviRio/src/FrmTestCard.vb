' A test form whose buttons push barcodes into frmNet.InsertBarcode, either from each button's Tag
' or from two text boxes. Other buttons set test flags on FrmPayCash, a timer mirrors one IO
' output onto an indicator light, and a test button plays a sound on a separate thread.
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.FileIO
Imports System
Imports System.Threading
Imports System.Media

Public Class FrmTestCard

    Private Sub BtnData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnData.Click
        MsgBox(AppFolder)
    End Sub

    Private Sub BtnItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click, Button20.Click, Button14.Click, Button15.Click, Button16.Click, Button17.Click, Button21.Click, Button22.Click, Button23.Click, Button25.Click, Button27.Click, Button28.Click, Button26.Click, Button29.Click, Button30.Click, Button1.Click, Button32.Click, Button33.Click, Button34.Click, Button35.Click, Button36.Click, Button37.Click, Button38.Click, Button39.Click, Button40.Click, Button41.Click, Button42.Click, Button43.Click, Button44.Click, Button45.Click, Button46.Click, Button47.Click, Button48.Click, Button49.Click, Button50.Click, Button51.Click, Button52.Click, Button10.Click, Button11.Click, Button12.Click, Button59.Click, Button60.Click, Button63.Click, Button64.Click, Button65.Click, Button66.Click, Button67.Click, Button69.Click, Button87.Click, Button18.Click, Button89.Click, Button71.Click, Button72.Click, Button2.Click, Button4.Click, Button5.Click, Button6.Click, Button7.Click, Button8.Click, Button9.Click

        ' sender is typed Object, so .Tag is resolved late-bound at run time. Whatever each listed
        ' button's Tag holds is the barcode inserted, so changing a button's barcode means editing
        ' its Tag.
        frmNet.InsertBarcode(sender.Tag)

    End Sub
    Private Sub BtnPatron1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmNet.InsertBarcode(sender.Tag)
    End Sub

    Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        SplashScreen1.Show()

    End Sub

    Private Sub BtnFoneyPayment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFoneyPayment.Click

        FrmPayCash.TestPayment = True

    End Sub

    Private Sub BtnPartialPayment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPartialPayment.Click
        ' The D suffix makes this a Decimal literal of 1.
        FrmPayCash.TestPartialPaymentAmount = 1D
        FrmPayCash.TestPartialPayment = True
    End Sub


    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        frmNet.InsertBarcode(TextBox1.Text)
    End Sub

    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        frmNet.InsertBarcode(TextBox2.Text)
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Each tick copies the last known output state of the scanner-swing pin onto the light, so
        ' the light can lag by up to one timer interval.
        Littlelight1.IsOn = IOmod.GetLastOutputState(IOmod.IOpin.E0_motor_scanner_swing)
    End Sub

    Private Sub btnTest_Click(sender As Object, e As EventArgs) Handles btnTest.Click

        ' Test runs on its own thread, so "Hi" shows at once without waiting for the sound. "Bye"
        ' appears only after playback ends or loading fails.
        Dim thr As New Threading.Thread(AddressOf Test)
        thr.Start()
        MsgBox("Hi")
    End Sub

    Private Sub Test()
        ' An exception on this thread would end the program, so a missing sound file is passed over.
        Try
            ' PlaySync blocks only this worker thread until the file finishes, and Using then
            ' disposes the player.
            Using player As New SoundPlayer("C:\Windows\Media\Alarm01.wav")
                player.load()
                player.playsync()
            End Using
        Catch ex As Exception
        End Try
        MsgBox("Bye")
    End Sub
End Class
