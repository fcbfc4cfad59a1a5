''' <summary>
''' Searches a remote site by keyword and lets the user pick one result to place in Form1's text
''' box. Button1_Click, also reached by pressing Enter in TextBox1, downloads the results page,
''' splits it into fragments with GetUrl and fills four arrays indexed alike. It then adds one
''' ListView1 row per result, showing name, count and cj. ListView1_DoubleClick maps the chosen row
''' back to doudanurl by index and hands the address over through the module-level PassTemp.
''' </summary>
Public Class SoSoDouDan
    ''' <summary>
    ''' Parallel arrays: element i of each array describes the same result, and row i of ListView1
    ''' is built from them.
    ''' </summary>
    Dim doudanname() As String
    Dim shipinshu() As Integer
    Dim doudanurl() As String
    Dim cj() As String
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ListView1.Items.Clear()
        Dim html As String
        Dim hu() As String
        Dim i As Int16
        html = GetHtml("http://so.tudou.com/psearch/" & TextBox1.Text.Trim, "GB2312")
        ' The result "Wrong" is treated as a failed download, and the handler leaves with the list
        ' already cleared.
        If html = "Wrong" Then
            Exit Sub
        End If
        hu = GetUrl(html, My.Resources.ddname1, My.Resources.ddnamex1, My.Resources.ddnamex2, My.Resources.ddname2)
        Try
            ' Erase sets all four arrays to Nothing so values from an earlier search cannot
            ' linger; ReDim Preserve then grows them by one slot per fragment.
            Erase doudanname, shipinshu, doudanurl, cj
            ' If hu is Nothing, UBound throws and the Catch shows the message. If hu is empty,
            ' UBound gives -1, this loop does nothing, and UBound on the erased doudanname below
            ' throws, which gives the same message.
            For i = 0 To UBound(hu)
                ReDim Preserve doudanname(i)
                ReDim Preserve shipinshu(i)
                ReDim Preserve doudanurl(i)
                ReDim Preserve cj(i)
                doudanname(i) = GetKey(hu(i), My.Resources.doudanname1, My.Resources.doudanname2)
                ' shipinshu holds Integers, so the text GetKey returns here is converted, and a
                ' value that will not convert throws into the Catch.
                shipinshu(i) = GetKey(hu(i), "视频数：", "</p>")
                doudanurl(i) = GetKey(hu(i), My.Resources.doudanurl1, My.Resources.doudanurl2)
                cj(i) = GetKey(hu(i), My.Resources.doudancj1, My.Resources.doudancj2)
            Next
            Dim itm As ListViewItem
            For i = 0 To UBound(doudanname)
                itm = New ListViewItem(doudanname(i))
                itm.SubItems.Add(shipinshu(i))
                itm.SubItems.Add(cj(i))
                ListView1.Items.Add(itm)
            Next
        Catch
            ' Every exception in parsing or listing ends here, not only an empty result, and any
            ' rows already added stay in the list.
            MsgBox("暂无此关键字相关豆单，请重新输入一个关键字", MsgBoxStyle.OKOnly, "搜索失败")
        End Try
    End Sub
    Private Sub TextBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
        ' Clears the text only while it still equals the exact prompt, so a typed keyword survives
        ' refocusing.
        If TextBox1.Text = "在这里输入关键字" Then
            TextBox1.Clear()
        End If
    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' Enter reuses the button handler, so keyboard and click searches run the same code.
            Button1_Click(sender, e)
        End If
    End Sub
    Private Sub TextBox1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyUp
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub ListView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.Click

    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick

    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        If ListView1.SelectedItems.Count = 1 Then
            ' SelectedIndices(0) indexes doudanurl directly, which matches because rows were added
            ' in array order after the list was cleared.
            PassTemp = doudanurl(ListView1.SelectedIndices(0))
            ' When the check fails, PassTemp keeps the address and Form1 is left unchanged, but
            ' the form still closes.
            If TudouUrl(PassTemp) = True Then
                Form1.TextBox1.Text = PassTemp
                PassTemp = ""
            End If
            Me.Close()
        End If
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub

    Private Sub SoSoDouDan_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Sets widths for three columns, so the designer must define at least three or Columns(2)
        ' throws.
        ListView1.Columns(0).Width = 221
        ListView1.Columns(1).Width = 75
        ListView1.Columns(2).Width = 106
        Me.TopLevel = True
        Me.TopMost = True
    End Sub

    Private Sub SoSoDouDan_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LostFocus

    End Sub
End Class
