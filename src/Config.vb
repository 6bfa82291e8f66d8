' Reads a fixed settings text file and serves its lines by position. Load_Conf must run before
' Refer, RemoteIP or MsgData, which otherwise return Nothing. Read errors appear in a message box
' and are not rethrown.
Imports System.IO


Public Class Config

    Dim ConfArray(9) As String

    Sub Load_Conf(ByRef instance As Config)
        Dim stream As Stream = Nothing

        Try
            stream = File.Open(".\conf\送信テスト設定ファイル.txt", FileMode.Open) '設定ファイルオープン
            Dim sr As New StreamReader(stream)
            Dim count As Int16
            Dim inStr As String
            Dim stArray As Array


            count = 0
            inStr = sr.ReadToEnd
            ' Splitting on line feed gives one entry per line; the loop then copies entries 0
            ' through 8.
            stArray = inStr.Split(vbLf)

            Do While count < 9
                ConfArray(count) = stArray(count)
                count += 1
            Loop

        Catch ex As System.Exception
            MessageBox.Show(ex.ToString, "初期設定ファイルの読み込みエラー", _
                MessageBoxButtons.OK, MessageBoxIcon.Error, _
                MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly _
            )
        Finally
            ' 後処理: a short file throws above, and an open handle would make Write_Conf fail.
            If stream IsNot Nothing Then stream.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Returns the array itself, so callers see and can change the loaded values.
    ''' </summary>
    Function Refer()
        Return ConfArray
    End Function

    Function RemoteIP() As String

        Return ConfArray(0)

    End Function

    Function MsgData(ByVal index As Int32) As String


        ' The index maps straight to a file line; for example, MsgData(1) gives the second line.
        Return ConfArray(index)

    End Function

End Class
