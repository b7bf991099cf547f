''' <summary>
''' OK/Cancel dialog behind each of frmEmulator's messages. A dialog lists its message's fields in
''' Fields; each shows the global's current value in a text box, and OK writes the boxes back into
''' the globals. Cancel leaves them as they are.
''' </summary>
Public Class dlgSipFields

    ''' <summary>
    ''' True while OK runs Fields to write the boxes back; otherwise Fields fills them.
    ''' </summary>
    Private Saving As Boolean
    Private Index As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Each dialog calls Field once per field, in the same order every time.
    ''' </summary>
    Protected Overridable Sub Fields()
    End Sub

    ''' <summary>
    ''' The first call for a field adds its label and text box, one row per field.
    ''' </summary>
    Protected Sub Field(ByVal name As String, ByRef value As Object)
        Dim box As Control = Controls("txt" & Index)
        If box Is Nothing Then
            Controls.Add(New Label With {.Text = name, .AutoSize = True, .Location = New Point(12, 15 + Index * 28)})
            box = New TextBox With {.Name = "txt" & Index, .TabIndex = Index, .Location = New Point(160, 12 + Index * 28), .Width = 300}
            Controls.Add(box)
        End If
        If Saving Then value = box.Text Else box.Text = value
        Index += 1
    End Sub

    Private Sub dlgSipFields_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Exit Sub
        Saving = False
        Index = 0
        Fields()
        ClientSize = New Size(ClientSize.Width, Index * 28 + 51)
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Saving = True
        Index = 0
        Fields()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
End Class
