' Prints a statistics report with the same paging scheme as the receipt. PrintReceipt starts a
' background thread, the thread resets CurrentItem and runs a PrintDocument, and Pd_PrintPage is
' called once per page. Each entry in the receipt item arrays becomes one line, with the title at
' the left and the ID in bold at x=150, up to 20 entries per page. CurrentItem and yPos are this
' module's own state and carry progress across page calls.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Threading
Imports System.Drawing.Printing
Imports System.IO
Imports System.Drawing

Module PrintStatistics
    Private printFont As Font
    Private printFont2 As Font
    Private streamToPrint As StreamReader
    Dim CurrentItem As Single = 0.0!
    Dim ItemsOnThisPage As Single = 0.0!
    Dim yPos As Single = 0.0!
    Const ITEMS_PER_PAGE As Integer = 20

    ''' <summary>
    ''' Returns at once; printing, and any error message box, happen on the new thread.
    ''' </summary>
    Public Sub PrintReceipt()
        Dim thread1 As Thread
        thread1 = New Thread(AddressOf PrintReceipt_NewThread)
        thread1.Start()
    End Sub
    Public Sub PrintReceipt_NewThread()  ' used in thread invocation
        Try
            CurrentItem = 0.0!
            Dim pd As New Printing.PrintDocument
            pd.PrintController = New Printing.StandardPrintController ' supress modal print progress window
            AddHandler pd.PrintPage, New PrintPageEventHandler(AddressOf Pd_PrintPage)
            pd.Print()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub Pd_PrintPage(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        ItemsOnThisPage = 0
        Dim leftMargin, topMargin, rightMargin As Single
        leftMargin = 0.0!
        topMargin = ev.MarginBounds.Top
        yPos = 0.0!
        rightMargin = ev.MarginBounds.Width
        Dim s As String = ""
        ' The title, the description from modEmailDiags.GetDesc and a blank line appear only on
        ' the first page.
        If CurrentItem = 0.0! Then ' first page print a header
            printFont = New Font("Arial", 10)
            s = "GalviRio Statistical Report"
            ev.Graphics.DrawString(s, printFont, Brushes.Black, _
                    leftMargin, yPos, New StringFormat())
            yPos = yPos + printFont.GetHeight(ev.Graphics)
            s = modEmailDiags.GetDesc()
            ev.Graphics.DrawString(s, printFont, Brushes.Black, _
                    leftMargin, yPos, New StringFormat())
            yPos = yPos + printFont.GetHeight(ev.Graphics)

            yPos = yPos + printFont.GetHeight(ev.Graphics) ' blank line
        End If

        ' One line per entry, so 45 entries print as 20, 20 and 5.
        While CurrentItem <= ReceiptItemCount - 1
            printFont = New Font("Arial", 10)
            printFont2 = New Font("Arial", 10, FontStyle.Bold)

            s = ReceiptItemTitle(CInt(CurrentItem))
            ev.Graphics.DrawString(s, printFont, Brushes.Black, _
                   leftMargin, yPos, New StringFormat())
            s = ReceiptItemID(CInt(CurrentItem))
            ' The ID column starts at a fixed x of 150 and is not measured from the title's width.
            ev.Graphics.DrawString(s, printFont2, Brushes.Black, _
                   150, yPos, New StringFormat())

            yPos = yPos + printFont.GetHeight(ev.Graphics)
            printFont.Dispose()

            CurrentItem = CurrentItem + 1
            ItemsOnThisPage = ItemsOnThisPage + 1
            If ItemsOnThisPage >= ITEMS_PER_PAGE Then
                Exit While
            End If
        End While    ' list the items on this page

        ' is this last item
        If CurrentItem > ReceiptItemCount - 1 Then

            ' After the last entry, six "." lines extend the output by six line heights.
            printFont = New Font("Arial", 10)
            For i As Integer = 1 To 6
                yPos = yPos + printFont.GetHeight(ev.Graphics)
                ev.Graphics.DrawString(".", printFont, Brushes.Black, _
                         leftMargin, yPos, New StringFormat())

            Next
        End If

        ' If more lines exist, print another page.
        If CurrentItem <= ReceiptItemCount - 1 Then
            ' Requests another PrintPage call while entries remain.
            ev.HasMorePages = True
        Else
            ev.HasMorePages = False
        End If
    End Sub

    ''' <summary>
    ''' Uses the same scaling as the receipt logo, but draws at the page top (y 0) instead of at
    ''' yPos, then still advances yPos by the height.
    ''' </summary>
    Private Sub InsertLogo(ev As PrintPageEventArgs)
        Dim bmp As Image
        Dim bmppath As String
        bmppath = MediaFolder & "logo.jpg"
        ' insert the bitmap located in the MediaFolder
        If Opt.Options.ReceiptLogo Then
            Try
                bmp = New Bitmap(bmppath)
                Dim SrceRect As New Rectangle(0, 0, bmp.Width, bmp.Height)
                Dim width As Integer = 280
                Dim height As Integer = CInt(width / bmp.Width * bmp.Height)
                Dim DestRect As New Rectangle(0, 0, width, height)
                ev.Graphics.DrawImage(bmp, DestRect, SrceRect, GraphicsUnit.Pixel)
                yPos = yPos + height
            Catch ex As Exception
                REM Error but don't care
            End Try
        End If
    End Sub
End Module
