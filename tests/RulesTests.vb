''' <summary>
''' Tests the address filter and the running-process check, then the text-cutting helpers and the
''' page fetcher, which reaches a local search site through the proxy the shared fixture installs.
''' </summary>
Public Class ItudouTests
    <Theory>
    <InlineData("http://www.tudou.com/playlist/playindex.do?pid=1", True)>
    <InlineData("http://www.tudou.com/programs/view/id=1", False)>
    <InlineData("http://www.tudou.com/playlist/playindex.do?lid=1", False)>
    Sub TudouUrlWantsEveryPartAndNoLid(ByVal url As String, ByVal accepted As Boolean)
        ' Only a playindex address without lid is accepted.
        Assert.Equal(accepted, TudouUrl(url))
    End Sub

    <Fact>
    Sub CheckTudouSeesAProcessOnlyWhileItRuns()
        Dim probe As String = IO.Path.Combine(IO.Path.GetTempPath(), "iTudouProbe")
        ' The copy runs under the name iTudouProbe, so the process check should see it only while
        ' it lives.
        IO.File.Copy("/bin/sleep", probe, True)
        Using running As Process = Process.Start(probe, "30")
            Assert.True(CheckTudou())
            running.Kill()
            ' Waiting for exit makes sure the process is gone before the second check.
            running.WaitForExit()
        End Using
        Assert.False(CheckTudou())
    End Sub
End Class

Public Class AllWebCodeTests
    Implements IClassFixture(Of SearchSiteFixture)

    <Fact>
    Sub GetUrlCutsEachEntryOfTheRegion()
        ' Entries outside the bracketed region are skipped.
        Assert.Equal({"1", "2"}, DirectCast(GetUrl("<a>0</a>[<a>1</a><a>2</a>]<a>3</a>", "[", "<a>", "</a>", "]"), String()))
    End Sub

    <Fact>
    Sub GetUrlGivesNothingWithoutTheRegionsEnd()
        Assert.Null(GetUrl("[<a>1</a><a>2</a>", "[", "<a>", "</a>", "]"))
    End Sub

    <Fact>
    Sub GetKeyCutsBetweenTheMarkers()
        Assert.Equal("b", GetKey("a<b>c<d>", "<", ">"))
    End Sub

    <Fact>
    Sub GetHtmlSaysWrongForAnUnreachableAddress()
        ' Port 1 on loopback refuses connections, so a failed fetch must yield Wrong rather than
        ' throw.
        Assert.Equal("Wrong", GetHtml("http://127.0.0.1:1/"))
    End Sub

    <Fact>
    Sub GetHtmlReleasesAPageItCannotRead()
        ' With the default limit of two connections per host, a response left open by each failure
        ' would block the third request.
        For attempt As Integer = 1 To 2
            Assert.Equal("Wrong", GetHtml("http://so.tudou.com/psearch/Funny", "no-such-encoding"))
        Next
        Assert.Contains("Funny Cats", GetHtml("http://so.tudou.com/psearch/Funny"))
    End Sub
End Class
