Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Text
Imports SyslogSend

' Each test starts Form1 in a temporary current directory that holds its own settings file (or no
' conf folder, for a first start), and listens itself on UDP 127.0.0.1:514 for what is sent.
Public Class Form1Tests

    ''' <summary>
    ''' Address, then eight messages, each ending in LF; the empty last element makes the joined
    ''' text end in LF, which is the same layout that the save test expects back.
    ''' </summary>
    Private Shared ReadOnly Settings As String = String.Join(vbLf, New String() {"127.0.0.1", "m1", "m2", "m3", "m4", "m5", "m6", "m7", "m8", ""})

    ''' <summary>
    ''' Nothing leaves out the conf folder altogether, as on a first start. Setting the current
    ''' directory affects the whole process, so the form reads and writes the relative conf path
    ''' inside this fresh temporary folder.
    ''' </summary>
    Private Shared Function Start(ByVal text As String) As Form1
        Dim dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(dir)
        If text IsNot Nothing Then
            Directory.CreateDirectory(Path.Combine(dir, "conf"))
            File.WriteAllText(Path.Combine(dir, "conf", "送信テスト設定ファイル.txt"), text)
        End If
        Directory.SetCurrentDirectory(dir)
        Dim form As New Form1
        form.Show()
        Return form
    End Function

    Private Shared Function Box(ByVal form As Form1, ByVal name As String) As Control
        Return form.Controls(name)
    End Function

    Private Shared Function Received(ByVal action As Action) As String
        ' The listener is bound before the action runs so the datagram cannot arrive unheard;
        ' Receive throws if nothing comes within the five-second timeout.
        Using listener As New UdpClient(New IPEndPoint(IPAddress.Loopback, 514))
            listener.Client.ReceiveTimeout = 5000
            action()
            Dim from As IPEndPoint = Nothing
            Return Encoding.ASCII.GetString(listener.Receive(from))
        End Using
    End Function

    ' Runs the action while a timer closes the error box that it shows, and returns the box's title.
    Private Shared Function ErrorBoxTitle(ByVal action As Action) As String
        Dim title As String = Nothing
        ' The Tick event only fires while messages are pumped, which the modal error box does, so
        ' the timer closes the box from inside the action; disposing the timer stops it once the
        ' action returns.
        Using closer As New Timer With {.Interval = 200}
            AddHandler closer.Tick, Sub()
                                        For Each shown As Form In Application.OpenForms
                                            ' Form1 is skipped so that only the error box is
                                            ' closed and its title kept; Exit For closes just one
                                            ' form per tick.
                                            If Not TypeOf shown Is Form1 Then title = shown.Text : shown.Close() : Exit For
                                        Next
                                    End Sub
            closer.Start()
            action()
        End Using
        Return title
    End Function

    ''' <summary>
    ''' Reflection reaches protected or private instance methods, such as OnKeyDown and Write_Conf,
    ''' that tests cannot call directly.
    ''' </summary>
    Private Shared Sub Invoke(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object)
        target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, args)
    End Sub

    <Fact>
    Public Sub StartFillsBoxesFromSettingsAndChecksFirstButton()
        Using form As Form1 = Start(Settings)
            Assert.Equal("127.0.0.1", Box(form, "TextBox1").Text)
            Assert.Equal("m1", Box(form, "TextBox2").Text)
            Assert.Equal("m8", Box(form, "TextBox9").Text)
            Assert.True(CType(Box(form, "RadioButton1"), RadioButton).Checked)
        End Using
    End Sub

    <Fact>
    Public Sub SendButtonSendsCheckedMessageWithLf()
        Using form As Form1 = Start(Settings)
            Assert.Equal("m1" & vbLf, Received(Sub() CType(Box(form, "Button1"), Button).PerformClick()))
        End Using
    End Sub

    <Fact>
    Public Sub ChosenButtonSendsItsBoxAsEditedAfterChoosing()
        Using form As Form1 = Start(Settings)
            CType(Box(form, "RadioButton8"), RadioButton).Checked = True
            Box(form, "TextBox9").Text = "edited"
            ' The box is edited after the button is chosen, so the text must be read at send time
            ' and not when the choice is made.
            Assert.Equal("edited" & vbLf, Received(Sub() form.Send()))
        End Using
    End Sub

    <Fact>
    Public Sub EnterInAControlSends()
        Using form As Form1 = Start(Settings)
            CType(Box(form, "RadioButton3"), RadioButton).Checked = True
            ' Calling OnKeyDown on the address box with Enter stands in for a key press; what is
            ' sent comes from the checked button, not from the focused box.
            Assert.Equal("m3" & vbLf, Received(Sub() Invoke(Box(form, "TextBox1"), "OnKeyDown", New KeyEventArgs(Keys.Enter))))
        End Using
    End Sub

    <Fact>
    Public Sub SaveWritesAddressAndEightMessagesAsLfLines()
        Using form As Form1 = Start(Settings)
            Box(form, "TextBox5").Text = "changed"
            Invoke(form, "Write_Conf")
            ' With each LF shown as "|", the expected text is nine lines, each ending in LF;
            ' TextBox5 holds the fourth message.
            Assert.Equal("127.0.0.1|m1|m2|m3|changed|m5|m6|m7|m8|", File.ReadAllText("conf\送信テスト設定ファイル.txt").Replace(vbLf, "|"))
        End Using
    End Sub

    <Fact>
    Public Sub UnresolvableAddressShowsErrorBoxInsteadOfEnding()
        Using form As Form1 = Start(Settings)
            Box(form, "TextBox1").Text = "no-such-host.invalid"
            ' The reserved .invalid domain never resolves, so the send fails; the test passes only
            ' if an error box appears and the form stays open.
            Assert.Equal("送信エラー", ErrorBoxTitle(Sub() form.Send()))
        End Using
    End Sub

    ''' <summary>
    ''' A two-line file fills only the address; with no file at all the address stays empty.
    ''' </summary>
    <Theory>
    <InlineData("127.0.0.1" & vbLf & "m1", "127.0.0.1")>
    <InlineData(Nothing, "")>
    Public Sub ShortOrMissingFileShowsErrorBoxThenOpensWithLinesReadAndSaves(ByVal text As String, ByVal address As String)
        Dim form As Form1 = Nothing
        ' The box opens while the form is being started, so the form is assigned inside the
        ' action.
        Assert.Equal("初期設定ファイルの読み込みエラー", ErrorBoxTitle(Sub() form = Start(text)))
        Using form
            Assert.Equal(address, Box(form, "TextBox1").Text)
            Invoke(form, "Write_Conf")
            ' In the missing-file case this passes only if Write_Conf creates the conf folder that
            ' was never made.
            Assert.StartsWith(address & vbLf, File.ReadAllText("conf\送信テスト設定ファイル.txt"))
        End Using
    End Sub

End Class
