<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Starts the search site stand-in and points the program's web requests at it.</summary>
Public Class SearchSiteFixture
    ''' <summary>
    ''' Port 0 lets the listener take a free port, which Port then reports.
    ''' </summary>
    Public ReadOnly Site As New Stubs.SearchSite(0)

    Public Sub New()
        ' Every WebRequest, including those to so.tudou.com, now goes to the local site, which
        ' reads the full address from the request line.
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("127.0.0.1", Site.Port)
    End Sub
End Class

''' <summary>
''' These tests run one at a time because they share the default proxy and the default form
''' instances.
''' </summary>
Public Class WindowsTests
    Implements IClassFixture(Of SearchSiteFixture)

    ''' <summary>Reaches the main window the way the start creates it.</summary>
    Private Class StartProbe
        Inherits MyApplication

        ''' <summary>
        ''' OnCreateMainForm sets MainForm as application startup does.
        ''' </summary>
        Function CreateMainForm() As Form
            OnCreateMainForm()
            Return MainForm
        End Function
    End Class

    Private Function Search(ByVal keyword As String) As SoSoDouDan
        ' The default instance is created again after a close, so each call can get a fresh
        ' window.
        Dim window As SoSoDouDan = MyProject.Forms.SoSoDouDan
        window.Show()
        window.TextBox1.Text = keyword
        window.Button1.PerformClick()
        Return window
    End Function

    Private Sub DoubleClickRow(ByVal window As SoSoDouDan, ByVal row As Integer)
        window.ListView1.Items(row).Selected = True
        ' OnDoubleClick is protected, so reflection raises DoubleClick as a user double-click
        ' would.
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(window.ListView1, {EventArgs.Empty})
    End Sub

    <Fact>
    Sub MainWindowOpensTheSearchWindow()
        Dim main As Form1 = DirectCast(New StartProbe().CreateMainForm(), Form1)
        ' Startup must use the same default instance that other code reaches through
        ' MyProject.Forms.Form1.
        Assert.Same(MyProject.Forms.Form1, main)
        main.Show()
        main.Button1.PerformClick()
        Assert.True(MyProject.Forms.SoSoDouDan.Visible)
        MyProject.Forms.SoSoDouDan.Close()
    End Sub

    <Fact>
    Sub SearchListsOnlyTheMatchingPlaylists()
        ' Earlier searches make sure a new search replaces the rows instead of adding to them.
        Search("Funny")
        Search("Vlog")
        Dim rows = Search("经典").ListView1.Items.Cast(Of ListViewItem).Select(
            Function(row) String.Join("|", row.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(cell) cell.Text)))
        ' Rows follow the playlist file's order; cells are name, video count and creator.
        Assert.Equal({"经典老歌 回忆|24|音乐小王", "经典电影 片段|56|影迷老张", "经典相声 精选|12|笑口常开"}, rows)
        MyProject.Forms.SoSoDouDan.Close()
    End Sub

    <Fact>
    Sub DoubleClickHandsOnlyAnAcceptedAddressToTheMainWindow()
        MyProject.Forms.Form1.TextBox1.Text = "before"
        Dim window As SoSoDouDan = Search("经典")
        DoubleClickRow(window, 2) ' its address holds "lid"
        ' A rejected address still closes the search window but leaves Form1's text alone.
        Assert.True(window.IsDisposed)
        Assert.Equal("before", MyProject.Forms.Form1.TextBox1.Text)
        DoubleClickRow(Search("经典"), 0)
        ' Row 0 is accepted, so its address reaches the main window.
        Assert.Equal("http://www.tudou.com/playlist/playindex.do?pid=100001", MyProject.Forms.Form1.TextBox1.Text)
    End Sub
End Class
