''' <summary>
''' Builds a GET request to a local print service, passing a file URL for the format archive beside
''' the executable plus the form's field values as escaped query parameters. It sends the request
''' synchronously, shows the XML reply in LogText, and reports success when the result element reads
''' exactly "OK", otherwise the message element's text. The button is disabled while the request
''' runs.
''' </summary>
Public Class Form1

    Private Sub PrintButton_Click(sender As System.Object, e As System.EventArgs) Handles PrintButton.Click
        Dim archiveFilePath As String = Application.StartupPath + "\Sample.spfmtz"
        Dim archiveFileUrl As String = New System.Uri(archiveFilePath).AbsoluteUri

        Dim requestUrl As String = "http://localhost:8080/Format/Print"
        ' The file URL is escaped again so its colon and slashes stay inside one query value.
        requestUrl &= ("?__format_archive_url=" & System.Uri.EscapeDataString(archiveFileUrl))
        requestUrl &= "&__format_id_number=1"
        requestUrl &= "&__format_archive_update=update"
        requestUrl &= ("&" + System.Uri.EscapeDataString("Text") + "=" + System.Uri.EscapeDataString(TextName.Text))
        requestUrl &= ("&" + System.Uri.EscapeDataString("Price") + "=" + System.Uri.EscapeDataString(Price.Text))
        requestUrl &= ("&" + System.Uri.EscapeDataString("Barcode") + "=" + System.Uri.EscapeDataString(Barcode.Text))
        requestUrl &= ("&" + System.Uri.EscapeDataString("(発行枚数)") + "=" + System.Uri.EscapeDataString(qty.Text))
        MessageBox.Show(requestUrl)

        'リクエストの処理結果を格納するリスト
        LogText.Text = ""

        ' The call blocks the UI thread, and disabling the button stops a queued second click from
        ' starting another request.
        Me.PrintButton.Enabled = False

        Dim responseBody As String = ""

        Try
            Dim request As System.Net.HttpWebRequest = DirectCast(System.Net.WebRequest.Create(requestUrl), System.Net.HttpWebRequest)
            Using response As System.Net.HttpWebResponse = DirectCast(request.GetResponse(), System.Net.HttpWebResponse)
                Using resStream As System.IO.Stream = response.GetResponseStream()
                    Using sr As New System.IO.StreamReader(resStream, System.Text.Encoding.UTF8)
                        ' The body is decoded as UTF-8 whatever charset the response declares.
                        responseBody = sr.ReadToEnd()
                    End Using
                End Using
            End Using

            Dim doc As New System.Xml.XmlDocument
            doc.LoadXml(responseBody)

            LogText.AppendText(doc.OuterXml)

            ' The "//" path searches the whole document and takes only the first match.
            Dim resultNode As System.Xml.XmlNode = doc.SelectSingleNode("//result")
            If resultNode.InnerText = "OK" Then
                Call System.Windows.Forms.MessageBox.Show("リクエストは正常に送信されました。", "完了", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                Dim msgNode As System.Xml.XmlNode = doc.SelectSingleNode("//message")
                Call System.Windows.Forms.MessageBox.Show("送信したリクエストにエラーが発生しました。(" & msgNode.InnerText & ")", "エラー", _
                        MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As System.Net.WebException
            ' ProtocolError means the server replied with a non-success status, so ex.Response
            ' holds a status code and description to show.
            If ex.Status = System.Net.WebExceptionStatus.ProtocolError Then
                Dim errorResponse As System.Net.HttpWebResponse = ex.Response
                Call System.Windows.Forms.MessageBox.Show("リクエストの送信に失敗しました。(" & errorResponse.StatusCode & " " + errorResponse.StatusDescription + ")", "エラー", _
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
                errorResponse.Close()
            Else
                Call System.Windows.Forms.MessageBox.Show(ex.Message)
            End If
        End Try

        ' Reached after success or after a handled WebException.
        Me.PrintButton.Enabled = True
    End Sub

End Class
