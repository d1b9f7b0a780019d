''' <summary>Drives the real Form1: type into one box, click its button, read the other box.</summary>
Public Class Form1Tests

    Private Shared Function Convert(ByVal fromBox As String, ByVal button As String, ByVal toBox As String, ByVal text As String) As String
        Using form As New Form1()
            ' The form is shown first because PerformClick raises Click only when the button can
            ' be selected, which needs it to be visible.
            form.Show()
            ' Controls are looked up by name among the form's direct children; an unknown name
            ' returns Nothing and the call then throws.
            form.Controls(fromBox).Text = text
            CType(form.Controls(button), Button).PerformClick()
            ' The result is read inside the Using block, before the form is disposed.
            Return form.Controls(toBox).Text
        End Using
    End Function

    Private Shared Function ToTmgIP(ByVal ipv4 As String) As String
        Return Convert("TextBoxDec", "ButtonToHex", "TextBoxHex", ipv4)
    End Function

    Private Shared Function ToIPv4(ByVal tmgIP As String) As String
        Return Convert("TextBoxHex", "ButtonToDec", "TextBoxDec", tmgIP)
    End Function

    <Fact>
    Public Sub IPv4BecomesTmgIP()
        Assert.Equal("C0A8010A-FFFF-0000-0000-000000000000", ToTmgIP("192.168.1.10"))
    End Sub

    <Fact>
    Public Sub IPv4DropsLettersAndTakesEmptyAsZero()
        Assert.Equal("C0A8010A-FFFF-0000-0000-000000000000", ToTmgIP("ip192.168.1.10x"))
        Assert.Equal("00000000-FFFF-0000-0000-000000000000", ToTmgIP(""))
    End Sub

    <Fact>
    Public Sub TmgIPBecomesIPv4()
        Assert.Equal("192.168.1.10", ToIPv4("C0A8010A-FFFF-0000-0000-000000000000"))
    End Sub

    <Fact>
    Public Sub TmgIPTrimsReadsLowerCasePadsShortValuesAndSkipsNonHex()
        Assert.Equal("10.0.10.255", ToIPv4(" -0a000aff-ffff-0000-0000-000000000000 "))
        ' The three digits are taken as 00000A0A, giving bytes 0, 0, 10 and 10.
        Assert.Equal("0.0.10.10", ToIPv4("A0A"))
        Assert.Equal("0.0.0.0", ToIPv4(""))
        ' Non-hex characters are skipped, and each field is read from the hex digits it holds.
        Assert.Equal("25.2.22.8", ToIPv4("192.168.1.10"))
        Assert.Equal("0.0.192.168", ToIPv4("IP: C0A8010A"))
    End Sub

End Class
