''' <summary>
''' The patron information reply (SIP2 64) as ClsPatron reads it: counts by position, fields by tag.
''' </summary>
Public Class PatronReplyTests
    ''' <summary>
    ''' Fixed-position start of the reply; six 4-digit counts follow it, and the second of them is
    ''' the overdue count (0002 in the first test).
    ''' </summary>
    Private Const Header As String = "64              00120261215    120000"

    <Fact>
    Public Sub LoadSIP2_reads_name_fee_overdue_count_and_charged_items()
        Dim reply = Header & "000000020003000100000000" &
            "AOMain|AA21000000000004|AEDan Dawson|BV4.50|BEdan@mail.example|PCAD|AU31000000000008|AU31000000000010|AU31000000000005|"
        Dim p As New GalviRio.modGlobals.ClsPatron
        p.LoadSIP2(reply)
        Assert.Equal("Dan Dawson", p.Name)
        Assert.Equal("dan@mail.example", p.Email)
        Assert.Equal(4.5D, p.FeeAmount)
        Assert.True(p.Hasfees)
        Assert.Equal(2D, p.CountOverdue)
        Assert.Equal({"31000000000008", "31000000000010", "31000000000005"}, p.ChargedItems.Select(Function(i) i.id).ToArray())
        Assert.False(p.IsTeacher)
    End Sub

    <Fact>
    Public Sub LoadSIP2_credit_is_no_fee_and_teacher_class_is_flagged()
        Dim p As New GalviRio.modGlobals.ClsPatron
        ' A leading + on BV marks a credit, which is read as a negative fee amount, so no fees are
        ' due.
        p.LoadSIP2(Header & "000000000000000000000000AOMain|AA21000000000006|AESam Staff|BV+2.00|PCTCHR|")
        Assert.Equal(-2D, p.FeeAmount)
        Assert.False(p.Hasfees)
        Assert.True(p.IsTeacher)
    End Sub

    <Fact>
    Public Sub LoadSIP2_returns_when_the_last_charged_item_has_no_closing_bar()
        Dim p As New GalviRio.modGlobals.ClsPatron
        Dim reply = Header & "000000000000000200000000AOMain|AA21000000000004|AEDan Dawson|AU31000000000008|AU31000000000010"
        ' The reply ends inside the last AU field; running the parse as a task with a 5-second
        ' wait makes a parse that never returns fail the test instead of hanging it.
        Assert.True(Threading.Tasks.Task.Run(Sub() p.LoadSIP2(reply)).Wait(5000))
        Assert.Equal("31000000000008", p.ChargedItems(0).id)
    End Sub
End Class
