<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmbarcodeUpdate
    Inherits System.Windows.Forms.Form

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblDecline = New System.Windows.Forms.Label()
        Me.lbExit = New GalviRio.LangButton()
        Me.lbOverride = New GalviRio.LangButton()
        Me.SuspendLayout()
        '
        'lblDecline
        '
        Me.lblDecline.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDecline.Location = New System.Drawing.Point(35, 15)
        Me.lblDecline.Name = "lblDecline"
        Me.lblDecline.Size = New System.Drawing.Size(505, 70)
        Me.lblDecline.TabIndex = 3
        Me.lblDecline.Text = "This will send configuration code to Scanner.  This is designed to prevent the sc" &
    "anner from detecting non-Library barcodes such as UPC barcodes."
        '
        'lbExit
        '
        Me.lbExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbExit.Location = New System.Drawing.Point(325, 109)
        Me.lbExit.Name = "lbExit"
        Me.lbExit.Size = New System.Drawing.Size(225, 115)
        Me.lbExit.TabIndex = 2
        Me.lbExit.TextBig = "Cancel"
        Me.lbExit.TextSmall = ""
        '
        'lbOverride
        '
        Me.lbOverride.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbOverride.Location = New System.Drawing.Point(30, 109)
        Me.lbOverride.Name = "lbOverride"
        Me.lbOverride.Size = New System.Drawing.Size(238, 115)
        Me.lbOverride.TabIndex = 2
        Me.lbOverride.TextBig = "OK, Continue"
        Me.lbOverride.TextSmall = "Send program to scanner."
        '
        'frmbarcodeUpdate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(585, 243)
        Me.Controls.Add(Me.lblDecline)
        Me.Controls.Add(Me.lbExit)
        Me.Controls.Add(Me.lbOverride)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmbarcodeUpdate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Update Scanner Program"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbOverride As GalviRio.LangButton
    Friend WithEvents lbExit As GalviRio.LangButton
    Friend WithEvents lblDecline As System.Windows.Forms.Label
End Class
