' The program's start and its 発行 job, driven as a user would. A timer on the test's thread closes each
' message box as it comes up, noting its caption.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class Form1Tests
    Implements IDisposable

    Private ReadOnly captions As New List(Of String)
    ''' <summary>
    ''' Ticks every 50 ms on the test's thread, and only while that thread pumps messages. Each test
    ''' starts it around the code that may raise dialogs and stops it afterwards.
    ''' </summary>
    Private WithEvents closer As New Timer With {.Interval = 50}

    ''' <summary>
    ''' Takes a snapshot with ToList before closing anything, because closing a form removes it from
    ''' Application.OpenForms while the loop runs. Form1 is skipped so that tests can still read it
    ''' afterwards.
    ''' </summary>
    Private Sub CloseMessageBoxes() Handles closer.Tick
        For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) Not TypeOf f Is Form1).ToList()
            captions.Add(box.Text)
            box.Close()
        Next
    End Sub

    <Fact>
    Public Sub StartShowsForm1AndEndsWhenItCloses()
        Dim seen As String() = Nothing
        ' Runs on each tick beside CloseMessageBoxes. It does nothing until Form1 exists, then
        ' records its ten captions and values and closes it. Closing it ends the application run,
        ' so that Invoke returns.
        AddHandler closer.Tick, Sub()
                                    Dim form As Form1 = Application.OpenForms.OfType(Of Form1)().FirstOrDefault()
                                    If form Is Nothing Then Return
                                    seen = {form.Label1.Text, form.TextName.Text, form.Label2.Text, form.Price.Text, form.Label3.Text, form.Barcode.Text,
                                            form.Label4.Text, form.qty.Text, form.PrintButton.Text, form.LogText.Text}
                                    form.Close()
                                End Sub
        closer.Start()
        ' Sub Main, as the compiler supplies it, runs My.MyApplication; it returns once the main form closes.
        GetType(Form1).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})
        closer.Stop()
        ' If Form1 never appeared, seen stays Nothing and this fails.
        Assert.Equal({"Text:", "テスト", "Price:", "1000", "Barcode:", "1234", "発行枚数:", "1", "発行", ""}, seen)
    End Sub

    <Fact>
    Public Sub PrintSendsTheFieldsAndShowsTheOkReply()
        Using server As New StandIn(AddressOf PrintServer.Answer)
            Dim form As Form1 = Press("ラベル 見本", "980", "4901234567894", "3")
            ' PrintServer.Print writes the count as x3, then each query field except "__" keys and
            ' the count, as key=value, joined by single spaces.
            Assert.Contains("x3: Text=ラベル 見本 Price=980 Barcode=4901234567894", server.Printed)
            Assert.Contains("<result>OK</result>", form.LogText.Text)
            Assert.Equal({"", "完了"}, captions)
        End Using
    End Sub

    <Fact>
    Public Sub PrintWithNoCountShowsTheServersMessage()
        Using server As New StandIn(AddressOf PrintServer.Answer)
            ' An empty count fails Integer.TryParse, so Print returns its (発行枚数) message. The
            ' reply is NG, and nothing reaches standard output.
            Dim form As Form1 = Press("テスト", "1000", "1234", "")
            Assert.Contains("<result>NG</result><message>(発行枚数)", form.LogText.Text)
            Assert.Equal({"", "エラー"}, captions)
            Assert.Equal("", server.Printed)
        End Using
    End Sub

    <Fact>
    Public Sub PrintShowsAnErrorStatus()
        ' Replies 503 with no body, so there is no XML to put in the log.
        Using server As New StandIn(Sub(context)
                                        context.Response.StatusCode = 503
                                        context.Response.Close()
                                    End Sub)
            Dim form As Form1 = Press("テスト", "1000", "1234", "1")
            Assert.Equal("", form.LogText.Text)
            Assert.Equal({"", "エラー"}, captions)
        End Using
    End Sub

    <Fact>
    Public Sub PrintWithNoServerShowsTheExceptionAndEnablesTheButton()
        ' No StandIn is created here, so nothing listens on the print server's address.
        Dim form As Form1 = Press("テスト", "1000", "1234", "1")
        Assert.Equal({"", ""}, captions)
        Assert.True(form.PrintButton.Enabled)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        closer.Dispose()
        ' Closes any form a test left open, so that the next test's OpenForms scan sees only its
        ' own forms.
        For Each form As Form In Application.OpenForms.Cast(Of Form)().ToList()
            form.Close()
        Next
    End Sub

    ' Types the four values into a new Form1 and presses 発行.
    Private Function Press(text As String, price As String, barcode As String, qty As String) As Form1
        Dim form As New Form1()
        form.Show()
        form.TextName.Text = text
        form.Price.Text = price
        form.Barcode.Text = barcode
        form.qty.Text = qty
        closer.Start()
        form.PrintButton.PerformClick()
        closer.Stop()
        Return form
    End Function

    ' Listens on the print server's address and hands each request to answer; notes what the stand-in prints.
    Private Class StandIn
        Implements IDisposable

        Private ReadOnly listener As New HttpListener()
        Private ReadOnly output As New StringWriter()
        ''' <summary>
        ''' Keeps the real standard output so that Dispose can put it back.
        ''' </summary>
        Private ReadOnly console As TextWriter = System.Console.Out

        Public Sub New(answer As Action(Of HttpListenerContext))
            listener.Prefixes.Add(PrintServer.Prefix)
            listener.Start()
            ' Sends PrintServer's Console.WriteLine line into output, where Printed can read it.
            System.Console.SetOut(output)
            Dim serve As New Threading.Thread(Sub()
                                                  Try
                                                      Do
                                                          ' Answers requests one at a time. Once the listener
                                                          ' is closed, GetContext throws
                                                          ' HttpListenerException, which ends the loop. The
                                                          ' thread is a background thread, so it never keeps
                                                          ' the process alive.
                                                          answer(listener.GetContext())
                                                      Loop
                                                  Catch ex As HttpListenerException
                                                      ' The listener was closed.
                                                  End Try
                                              End Sub)
            serve.IsBackground = True
            serve.Start()
        End Sub

        Public ReadOnly Property Printed As String
            Get
                Return output.ToString()
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Closing the listener first stops the serving thread before standard output is
            ' restored.
            listener.Close()
            System.Console.SetOut(console)
        End Sub
    End Class

End Class
