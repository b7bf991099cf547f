''' <summary>
''' The volume popup (frmVolume) of the card and check-out screens.
''' </summary>
Public Class VolumeTests
    <Fact>
    Public Sub A_click_near_the_top_sets_the_volume_capped_at_the_maximum_and_the_popup_fades()
        Dim vol = GalviRio.My.MyProject.Forms.frmVolume
        GalviRio.Opt.Options.VolumeMaximum = 60
        GalviRio.Language.SetVolume(30)
        vol.start(100, 500)
        Assert.True(vol.Visible)
        Assert.Equal(205, vol.RectangleShape2.Location.Y)
        ' The click lands on the shapes, which hand it to the form as the program's own click.
        Dim click As New MouseEventArgs(MouseButtons.Left, 1, 45, 30, 0)
        GetType(Control).GetMethod("OnMouseClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(vol.ShapeContainer1, {click})
        Assert.Equal(60, GalviRio.Language.CurrentVolume)
        Assert.True(Pump(Function() Not vol.Visible, 30))
    End Sub
End Class
