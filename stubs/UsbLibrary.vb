' Stand-in for UsbLibrary's UsbHidPort, the HID reader of the MagTek card swiper, which needs the
' Windows HID API. No device arrives by itself; a run or a test hands a card report to
' FeedReport of a port in Registered (the ports a form registered its window with), and the form's
' own handlers parse it as they would a real swipe.
Imports System.ComponentModel

Namespace Global.UsbLibrary
    Public Class DataRecievedEventArgs
        Inherits EventArgs
        Public data As Byte()
        Public Sub New(report As Byte())
            data = report
        End Sub
    End Class

    Public Class UsbHidPort
        Inherits Component

        Public Event OnSpecifiedDeviceArrived As EventHandler
        Public Event OnSpecifiedDeviceRemoved As EventHandler
        Public Event OnDeviceArrived As EventHandler
        Public Event OnDeviceRemoved As EventHandler
        Public Event OnDataRecieved(ByVal sender As Object, ByVal args As DataRecievedEventArgs)

        Public Property ProductId As Integer
        Public Property VendorId As Integer

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Shared ReadOnly Registered As New List(Of UsbHidPort)

        Public Sub RegisterHandle(handle As IntPtr)
            If Not Registered.Contains(Me) Then Registered.Add(Me)
        End Sub

        Public Sub ParseMessages(ByRef m As System.Windows.Forms.Message)
        End Sub

        ''' <summary>Hands one report from the reader to the form, as the device would.</summary>
        Public Sub FeedReport(report As Byte())
            RaiseEvent OnSpecifiedDeviceArrived(Me, EventArgs.Empty)
            RaiseEvent OnDataRecieved(Me, New DataRecievedEventArgs(report))
        End Sub
    End Class
End Namespace
