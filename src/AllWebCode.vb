''' <summary>
''' Fetches a web page as text and cuts substrings out of it between marker strings. GetHtml decodes
''' the response with the named encoding and returns "Wrong" on any exception. GetUrl first trims
''' the text to the region after limit1, then collects each Key1…Key2 span in order.
''' </summary>
Module AllWebCode

    Function GetHtml(ByVal url As String, Optional ByVal Encode As String = "GB2312") As String
        Try

            Dim uri As New Uri(url)

            Dim myReq As System.Net.HttpWebRequest = DirectCast(System.Net.WebRequest.Create(uri), System.Net.HttpWebRequest)
            myReq.Method = "GET"
            Using myResp As System.Net.HttpWebResponse = DirectCast(myReq.GetResponse(), System.Net.HttpWebResponse)
                Using sr As New System.IO.StreamReader(myResp.GetResponseStream(), System.Text.Encoding.GetEncoding(Encode))
                    Return sr.ReadToEnd
                End Using
            End Using
        Catch ex As Exception
            Console.WriteLine("GetHtml出现问题:{0},{1}", ex.Message, url)
            Return "Wrong"
        End Try
    End Function

    Function GetKey(ByVal Txtsource As String, ByVal Key1 As String, ByVal Key2 As String) As String
        Dim f1 As Integer = InStr(Txtsource, Key1)
        ' InStr is 1-based and Key2 is only sought from Key1's position; for "a[b]c" with "[" and
        ' "]", f1=2, f2=4, s=1, giving Mid from 3, length 1: "b".
        Dim f2 As Long = InStr(f1, Txtsource, Key2)
        Dim s As Long = Len(Key1)
        Return Mid(Txtsource, f1 + s, f2 - f1 - s)

    End Function

    Function GetUrl(ByVal Txtsource As String, ByVal limit1 As String, ByVal Key1 As String, ByVal Key2 As String, ByVal limit2 As String) As Array
        Dim urls() As String
        Dim i As Short
        Dim f1 As Integer = InStr(Txtsource, limit1)
        Dim s As Short = Len(limit1)
        Txtsource = Mid(Txtsource, s + f1)
        f1 = InStr(Txtsource, limit2)
        ' Left keeps f1 characters, so the first character of limit2 stays in the region.
        Txtsource = Left(Txtsource, f1)
        i = 0
        s = Len(Key1)
        While InStr(Txtsource, Key1) <> 0
            ' If Key1 never occurs, urls is never dimensioned and Nothing is returned.
            ReDim Preserve urls(i)
            f1 = InStr(Txtsource, Key1)
            Dim f2 As Integer = InStr(f1, Txtsource, Key2)
            urls(i) = Mid(Txtsource, f1 + s, f2 - f1 - s)
            ' Dropping everything through Key2 lets the next pass find the following Key1.
            Txtsource = Mid(Txtsource, f2 + Len(Key2))
            i += 1
        End While
        Return urls
    End Function

End Module
