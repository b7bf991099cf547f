Imports Microsoft.Win32
Imports System.Data.OleDb

Public Class frmLanguage


   
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        GotoFormCard()

    End Sub
    ''' <summary>
    ''' One handler for all fourteen buttons; a new button must join this list.
    ''' </summary>
    Private Sub LangButton1_Click1(ByVal sender As GalviRio.LangButton, ByVal e As System.EventArgs) Handles LangButton11.Click, LangButton16.Click, LangButton14.Click, LangButton9.Click, LangButton8.Click, LangButton6.Click, LangButton7.Click, LangButton5.Click, LangButton4.Click, LangButton3.Click, LangButton2.Click, LangButton12.Click, LangButton10.Click, LangButton1.Click

        frmCard.Start()
        ' Start has already reset language and volume; its delayed reset would undo the choice.
        frmCard.tmrLangVolumeReset.Enabled = False

        frmCard.Show()

        Me.Hide()
      
        ' The English label is the language key, so editing a button's TextSmall changes what
        ' loads.
        LoadLanguage(sender.TextSmall)
        frmCard.DisplayPrompts()
        frmCard.SpeakIntro()


    End Sub


    Private Sub frmLanguage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        If FlagFullScreen Then

            If Opt.Options.DisplayMouse = False Then System.Windows.Forms.Cursor.Hide()
            FullScreen(Me)
        End If

    End Sub
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing


        GotoFormCard()
        ' Cancelling keeps this form alive to be shown again; GotoFormCard has already brought up
        ' the card screen.
        e.Cancel = True ' Stop form from closing

    End Sub
    Public Sub Start()

        Opt.Options.GetForm(Me)

    End Sub
    Public Sub GotoFormCard()
        frmCard.Start()
        frmCard.Show()

        Me.Hide()
        Application.DoEvents()

    End Sub
End Class
