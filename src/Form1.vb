' Sends one of eight stored text lines as a single UDP datagram to port 514 on the host typed in
' TextBox1. The radio buttons choose which of TextBox2 to TextBox9 is sent. Send reads that box,
' adds a line feed, and opens, uses and closes a new socket each time. Button1, or Enter on any
' control with a KeyDown handler, triggers Send. On load the host and messages come from a Config
' object, and Button2 writes all nine boxes to a settings file before ending the program.
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.IO

Public Class Form1

    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        '初期化後の処理を InitializeComponent() 呼び出しの後に追加します。

    End Sub

    ''' <summary>
    ''' Holds the text to send. The CheckedChanged handlers set it when the selection changes, but
    ''' Send reassigns it from the chosen box at send time, so later edits to that box are still
    ''' sent.
    ''' </summary>
    Private msg As String

    ''' <summary>
    ''' Entry point. Windows Forms needs the single-threaded apartment, and Application.Run stays in
    ''' the message loop until the form closes.
    ''' </summary>
    <STAThread()> Public Shared Sub Main()
        Application.Run(New Form1)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Send()
    End Sub

    Public Sub Send()
        ' A bound of 7 gives eight slots, 0 to 7, which pair RadioButton(n+1) with TextBox(n+2).
        Dim Text_Box(7) As TextBox, Radio_Button(7) As RadioButton, count As Integer

        Text_Box(0) = TextBox2
        Text_Box(1) = TextBox3
        Text_Box(2) = TextBox4
        Text_Box(3) = TextBox5
        Text_Box(4) = TextBox6
        Text_Box(5) = TextBox7
        Text_Box(6) = TextBox8
        Text_Box(7) = TextBox9

        Radio_Button(0) = RadioButton1
        Radio_Button(1) = RadioButton2
        Radio_Button(2) = RadioButton3
        Radio_Button(3) = RadioButton4
        Radio_Button(4) = RadioButton5
        Radio_Button(5) = RadioButton6
        Radio_Button(6) = RadioButton7
        Radio_Button(7) = RadioButton8

        'チェックされているボタンを確認
        For count = 0 To 7
            ' The loop stops at the first checked button, so count is its index. With RadioButton3
            ' checked, count is 2 and TextBox4's text is sent. Form1_Load checks RadioButton1, so
            ' a selection exists from the start.
            If Radio_Button(count).Checked Then
                Exit For
            End If
        Next count

        '送信内容の設定
        msg = Text_Box(count).Text

        'ソケットの設定
        Dim mSocket As New Socket(AddressFamily.InterNetwork, SocketType.Dgram, ProtocolType.Udp)
        Try
            ' The host name is resolved on every send. An unresolvable name throws before any
            ' socket data goes out, and the error box below shows it.
            Dim RemoteEP As IPEndPoint = GetRemoteEndpoint(TextBox1.Text)

            '送信データの設定
            Dim Msgstr As Byte() = Encoding.ASCII.GetBytes(msg & ControlChars.Lf)

            '接続・送信
            mSocket.Connect(RemoteEP)
            ' For UDP, Connect only sets the default destination and makes no handshake, so an
            ' unreachable host usually raises no error here. The whole message and its line feed
            ' go out as one datagram. ASCII encoding turned any non-ASCII character into '?', so
            ' "abc" is sent as the four bytes 61 62 63 0A.
            mSocket.Send(Msgstr, 0, Msgstr.Length, SocketFlags.None)
            mSocket.Shutdown(SocketShutdown.Both)
        Catch ex As System.Exception
            ' Any failure while resolving, connecting or sending is shown to the user and then
            ' swallowed, and the form stays open.
            MessageBox.Show(ex.Message, "送信エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Each send uses its own socket, which is closed here even when the send fails.
            mSocket.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Pairs the first address returned by name resolution with the fixed port 514. A dotted
    ''' address string resolves to itself without a lookup.
    ''' </summary>
    Public Function GetRemoteEndpoint(ByVal RemoteAddress As String) As IPEndPoint
        Return New IPEndPoint(Dns.Resolve(RemoteAddress).AddressList(0), 514)
    End Function

    ''' <summary>
    ''' Saves all boxes first, then End stops the program at once, so no later form events run.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Call Write_Conf()
        End
    End Sub

    ''' <summary>
    ''' Each of the eight CheckedChanged handlers copies its paired box into msg whenever that
    ''' button's checked state changes, in either direction.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        msg = TextBox2.Text
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        msg = TextBox3.Text
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        msg = TextBox4.Text
    End Sub

    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        msg = TextBox5.Text
    End Sub

    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        msg = TextBox6.Text
    End Sub

    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        msg = TextBox7.Text
    End Sub

    Private Sub RadioButton7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged
        msg = TextBox8.Text
    End Sub

    Private Sub RadioButton8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton8.CheckedChanged
        msg = TextBox9.Text
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Config1 As New Config

        Config1.Load_Conf(Config1)

        ' Nine slots, 0 to 8: slot 0 is the host box and slots 1 to 8 are the message boxes.
        Dim i As Integer, TextBox(8) As TextBox

        TextBox(0) = TextBox1
        TextBox(1) = TextBox2
        TextBox(2) = TextBox3
        TextBox(3) = TextBox4
        TextBox(4) = TextBox5
        TextBox(5) = TextBox6
        TextBox(6) = TextBox7
        TextBox(7) = TextBox8
        TextBox(8) = TextBox9

        ' A missing settings file leaves the address Nothing, which shows as an empty box.
        TextBox(0).Text = Config1.RemoteIP()

        For i = 1 To 8
            ' MsgData is read at indexes 1 to 8, which match the message boxes' slots.
            TextBox(i).Text = Config1.MsgData(i)
        Next i

        ' Setting Checked raises RadioButton1_CheckedChanged, which fills msg from TextBox2.
        RadioButton1.Checked = True

    End Sub

    ''' <summary>
    ''' Writes nine lines, the host first and then TextBox2 to TextBox9 in order, each ended by a
    ''' bare line feed. A StreamWriter built without an encoding writes UTF-8, so Japanese text is
    ''' kept in the file, unlike in the ASCII datagram.
    ''' </summary>
    Private Sub Write_Conf()
        Dim output As Stream, str As StreamWriter, i As Integer
        Dim Box_Text(8) As String

        Box_Text(0) = TextBox1.Text
        Box_Text(1) = TextBox2.Text
        Box_Text(2) = TextBox3.Text
        Box_Text(3) = TextBox4.Text
        Box_Text(4) = TextBox5.Text
        Box_Text(5) = TextBox6.Text
        Box_Text(6) = TextBox7.Text
        Box_Text(7) = TextBox8.Text
        Box_Text(8) = TextBox9.Text

        ' The path is relative to the current directory; the conf folder is made there on first
        ' start. FileMode.Create overwrites any previous file.
        Directory.CreateDirectory(".\conf")
        output = File.Open(".\conf\送信テスト設定ファイル.txt", FileMode.Create)
        str = New StreamWriter(output)

        For i = 0 To 8
            str.Write(Box_Text(i) & ControlChars.Lf)
        Next i

        ' Closing the writer flushes its buffered text to the file. If it is skipped, the file can
        ' be left empty.
        str.Close()
        output.Close()
    End Sub

    '共通イベントハンドラ
    Private Sub Eve_Control(ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Enter sends the selected message. Ctrl+Q ends the program without calling Write_Conf, so
        ' unlike Button2 it does not save the boxes.
        If e.KeyCode = Keys.Enter Then
            Call Send()
        ElseIf e.Control AndAlso e.KeyCode = Keys.Q Then
            End
        End If
    End Sub

    '内部イベントハンドラ
    Private Sub Form1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' The form and the nineteen buttons, text boxes and radio buttons below all route KeyDown
        ' here, so the shortcuts work whichever of them has focus.
        Eve_Control(e)
    End Sub

    Private Sub Button1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Button1.KeyDown
        Eve_Control(e)
    End Sub

    Private Sub Button2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Button2.KeyDown
        Eve_Control(e)
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        Eve_Control(e)
    End Sub

    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        Eve_Control(e)
    End Sub

    Private Sub TextBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
        Eve_Control(e)
    End Sub

    Private Sub TextBox4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox4.KeyDown
        Eve_Control(e)
    End Sub

    Private Sub TextBox5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox5.KeyDown
        Eve_Control(e)
    End Sub

    Private Sub TextBox6_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox6.KeyDown
        Eve_Control(e)
    End Sub

    Private Sub TextBox7_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox7.KeyDown
        Eve_Control(e)
    End Sub

    Private Sub TextBox8_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox8.KeyDown
        Eve_Control(e)
    End Sub

    Private Sub TextBox9_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox9.KeyDown
        Eve_Control(e)
    End Sub

    Private Sub RadioButton1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RadioButton1.KeyDown
        Eve_Control(e)
    End Sub

    Private Sub RadioButton2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RadioButton2.KeyDown
        Eve_Control(e)
    End Sub

    Private Sub RadioButton3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RadioButton3.KeyDown
        Eve_Control(e)
    End Sub

    Private Sub RadioButton4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RadioButton4.KeyDown
        Eve_Control(e)
    End Sub

    Private Sub RadioButton5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RadioButton5.KeyDown
        Eve_Control(e)
    End Sub

    Private Sub RadioButton6_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RadioButton6.KeyDown
        Eve_Control(e)
    End Sub

    Private Sub RadioButton7_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RadioButton7.KeyDown
        Eve_Control(e)
    End Sub

    Private Sub RadioButton8_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RadioButton8.KeyDown
        Eve_Control(e)
    End Sub

End Class
