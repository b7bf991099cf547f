' Prints a single due-date label on the printer named by LabelPrinter. PrintDueLabel stores the
' title and due date in module fields and, only when a label printer name is set, calls
' PrintLabel_NewThread directly on the caller's thread. Its page handler then draws two configured
' heading lines, the title and the due date, each one line below the previous.
Imports System.Drawing.Printing

Module PrintLabel
    Const ITEMS_PER_PAGE = 10

    Dim yPos As Single = 0
    Dim xPos As Single = 0
    Dim printFont As Font
    Dim BoldFont As Font
    Dim streamToPrint As System.IO.StreamReader
    Dim CurrentItem As Single = 0
    Dim ItemsOnThisPage As Single = 0
    Dim Offline As Boolean = False

    Dim _DateDue As String
    Dim _Title As String

    Public Sub PrintDueLabel(ByVal Title As String, ByVal DateDue As String)
        _DateDue = DateDue
        _Title = Title
        ' An empty printer name skips printing entirely, without any error.
        If Not LabelPrinter = "" Then
            PrintLabel_NewThread()
        End If
    End Sub

    Public Sub PrintLabel_NewThread()

        Try
            CurrentItem = 0
            Dim pd As PrintDocument = New PrintDocument()
            ' Setting PrinterName sends the job to the label printer instead of the default one.
            ' StandardPrintController suppresses the progress dialog, and any failure is shown in
            ' a message box.
            pd.PrinterSettings.PrinterName = LabelPrinter
            pd.PrintController = New System.Drawing.Printing.StandardPrintController()
            AddHandler pd.PrintPage, AddressOf Pd_PrintPage
            pd.Print()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    Private Sub Pd_PrintPage(ByVal sender As Object, _
          ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        ItemsOnThisPage = 0 ' Reset this to zero each page

        ' This local xPos hides the module field of the same name, so the text starts 10 units
        ' from the left edge.
        Dim xPos As Single = 10.0 ' Good for Laser Printers.  Avery 8160 print too high
        Dim printText As String

        yPos = 0.0


        printFont = New Font("Arial", 10)
        BoldFont = New Font("Arial", 10, FontStyle.Bold)

        ' Print both Receipt Heading Lines
        printText = Opt.Options.ReceiptMsgTop1

        ' Heading lines are drawn even when empty, so their line of space is always kept.
        ev.Graphics.DrawString(printText, printFont,
                               System.Drawing.Brushes.Black, xPos, yPos,
                               New StringFormat)
        yPos += printFont.GetHeight(ev.Graphics)

        printText = Opt.Options.ReceiptMsgTop2

        ev.Graphics.DrawString(printText, printFont,
                       System.Drawing.Brushes.Black, xPos, yPos,
                       New StringFormat)

        yPos += printFont.GetHeight(ev.Graphics)

        ' Fixed gap of 2 units between the headings and the title.
        yPos += 2

        printText = _Title

        ev.Graphics.DrawString(printText, printFont,
                       System.Drawing.Brushes.Black, xPos, yPos,
                       New StringFormat)
        yPos += printFont.GetHeight(ev.Graphics)

        printText = "Due: " & _DateDue

        ev.Graphics.DrawString(printText, printFont,
                               System.Drawing.Brushes.Black, xPos, yPos,
                               New StringFormat)
        yPos += printFont.GetHeight(ev.Graphics)
        ' The label is always a single page, and both fonts are created and disposed on each page.
        ev.HasMorePages = False

        printFont.Dispose()
        BoldFont.Dispose()
    End Sub

End Module
