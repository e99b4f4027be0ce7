''' <summary>
''' Tests load bytes into shared buffers before calling the routines that read them, then check that
''' tb reaches frmMain's 160 boxes once the form is shown.
''' </summary>
Public Class JobTests
    <Fact>
    Public Sub CrcOfAKnownFrame()
        Dim frame As Byte() = {&H1, &H3, &H0, &H0, &H0, &HA}
        frame.CopyTo(crcbuff, 0)
        cal_crc_value(6)
        Assert.Equal("C5", crcHi)
        Assert.Equal("CD", crcLo)
    End Sub

    ' The checksum 98 0B takes both zero-padding branches.
    <Fact>
    Public Sub ValidateDataTakesAGoodFrameAndRefusesAChangedByte()
        Dim frame As Byte() = {&H1, &H6, &H0, &H1, &H0, &H3, &H98, &HB}
        frame.CopyTo(rxbuff, 0)
        Assert.True(validate_data(5))
        ' One changed byte must make the same frame fail.
        rxbuff(3) = &H2
        Assert.False(validate_data(5))
    End Sub

    <Fact>
    Public Sub MainFormShowsTheBoxesThatTbIndexes()
        Dim form As frmMain = Global.ModbusMasterLCD.My.Forms.frmMain
        form.Show()
        Assert.Equal(160, form.Controls.Count)
        Assert.Same(form.TB0, tb(0))
        Assert.Same(form.TB159, tb(159))
        For n As Integer = 0 To 159
            Assert.Same(form, tb(n).Parent)
            ' Rows hold 40 boxes: box 85 shares its left with box 5 and its top with box 80.
            Assert.Equal(tb(n Mod 40).Left, tb(n).Left)
            Assert.Equal(tb(40 * (n \ 40)).Top, tb(n).Top)
        Next
        form.Close()
    End Sub
End Class
