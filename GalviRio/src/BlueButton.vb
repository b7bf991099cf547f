''' <summary>
''' A user control that shows a big and a small label and passes clicks on either label on as its
''' own Click event, with itself as sender. After each click it shows "Processing..." in the small
''' label while a timer runs. It saves the small text first and restores it once the timer has
''' ticked more than 50 times. The timer's Enabled flag marks feedback as active. On resize, the
''' panel background is picked from resources according to the shared Library setting.
''' </summary>
<System.ComponentModel.DefaultEvent("Click")> _
Public Class BlueButton
    Public Event Click(ByVal sender As BlueButton, ByVal e As System.EventArgs)

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Counts timer ticks since feedback began; it is reset to zero when feedback ends, so the next
    ''' click starts counting afresh.
    ''' </summary>
    Private FeedbackTimeElapsed As Integer = 0
    ''' <summary>
    ''' Holds the small label's text from before feedback so the tick handler can put it back.
    ''' </summary>
    Private SaveSmallText As String = ""

    Public Property TextBig() As String
        Get
            Return lblBig.Text
        End Get
        Set(ByVal value As String)
            lblBig.Text = value
        End Set
    End Property

    Public Property TextSmall() As String
        Get
            Return lblSmall.Text
        End Get
        Set(ByVal value As String)
            lblSmall.Text = value
        End Set
    End Property

    Private Sub lblBig_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblBig.Click
        RaiseEvent Click(Me, e)

        ShowFeedback()
    End Sub

    Private Sub lblSmall_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSmall.Click
        RaiseEvent Click(Me, e)

        ShowFeedback()
    End Sub

    Public Sub ShowFeedback()
        ' Skipping while the timer runs stops a second click from saving "Processing..." over the
        ' real text.
        If Not tmrFeedback.Enabled Then
            SaveSmallText = lblSmall.Text
            lblSmall.Text = "Processing..."
            ' Refresh repaints at once, so the message appears even if the Click subscribers keep
            ' the UI thread busy.
            lblSmall.Refresh()
            tmrFeedback.Enabled = True
        End If
    End Sub

    Private Sub tmrFeedback_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrFeedback.Tick
        FeedbackTimeElapsed += 1
        ' Feedback ends on the 51st tick, so its length in time scales with the timer's interval.
        If FeedbackTimeElapsed > 50 Then
            tmrFeedback.Enabled = False
            FeedbackTimeElapsed = 0
            lblSmall.Text = SaveSmallText
            lblSmall.Refresh()
        End If
    End Sub

    Private Sub BlueButton_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' For any other Library value the background is left unchanged.
        If Library = Libraries.PeldaRa Then
            Me.Panel1.BackgroundImage = My.Resources.buttonRed
        End If
        If Library = Libraries.Ixrarex Then
            Me.Panel1.BackgroundImage = My.Resources.buttonCustIxrarex
        End If
    End Sub

    Private Sub Change_Color()
        Dim NewImage As Bitmap
        NewImage = My.Resources.buttonblue
        Dim newValue As Integer = 0
        Dim MyBlue As Color
        For i As Integer = 0 To NewImage.Width - 1
            For j As Integer = 0 To NewImage.Height - 1
                MyBlue = NewImage.GetPixel(i, j)
                ' Only exact pure-blue pixels are replaced, compared by ARGB value; with newValue
                ' at 0 each becomes black at alpha 100.
                If MyBlue.ToArgb = Color.Blue.ToArgb Then
                    NewImage.SetPixel(i, j, Color.FromArgb(100, newValue, newValue, newValue))
                End If
            Next
        Next
        Me.Panel1.BackgroundImage = NewImage
    End Sub

End Class
