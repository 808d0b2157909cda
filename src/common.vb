''' <summary>
''' Keeps a list of presets in a Shift_JIS text file named Lame_wrap.dat and starts external
''' programs. Each preset is stored as three lines in this order: preset name, path to the lame
''' executable, and options. WriteData writes the three parallel lists index by index, and ReadData
''' clears the caller's lists and deals the lines back into them in the same order. AppPath is
''' joined to the file name with no separator added, so it must already end with one. ExecProcess
''' starts a command, can wait for it to exit, and returns True only when no exception occurred.
''' </summary>
Public Class common

#Region "データの読み書き"

    Public Sub ReadData(ByVal AppPath As String, _
                        ByRef PresetList As ArrayList, _
                        ByRef LameList As ArrayList, _
                        ByRef OptionList As ArrayList)

        '変数定義
        Dim TextIn As System.IO.StreamReader
        Dim ListData As String
        Dim OpenMode As Integer

        '読み込み用Fileオープン(Shift_jis)
        TextIn = New System.IO.StreamReader(AppPath & "Lame_wrap.dat", System.Text.Encoding.GetEncoding("Shift_Jis"))

        'データの読み込み(書き込み時と同じ順)
        PresetList.Clear()
        LameList.Clear()
        OptionList.Clear()
        OpenMode = 1
        Do While TextIn.Peek >= 0
            ListData = TextIn.ReadLine
            Select Case OpenMode
                Case 1
                    PresetList.Add(ListData)
                Case 2
                    LameList.Add(ListData)
                Case 3
                    OptionList.Add(ListData)
            End Select
            OpenMode += 1
            If OpenMode = 4 Then
                OpenMode = 1
            End If
        Loop

        'Fileを閉じる
        TextIn.Close()

    End Sub

    Public Sub WriteData(ByVal AppPath As String, _
                         ByVal PresetList As ArrayList, _
                         ByVal LameList As ArrayList, _
                         ByVal OptionList As ArrayList)

        '変数定義
        Dim TextOut As System.IO.StreamWriter
        Dim Index As Integer

        '書きこみ用Fileオープン(Shift_jis)
        TextOut = New System.IO.StreamWriter(AppPath & "Lame_wrap.dat", False, System.Text.Encoding.GetEncoding("Shift_Jis"))

        'データの書き込み(プリセット名、lame実行ファイルのパス、オプション)
        For Index = 0 To PresetList.Count - 1
            TextOut.WriteLine(PresetList(Index))
            TextOut.WriteLine(LameList(Index))
            TextOut.WriteLine(OptionList(Index))
        Next

        'Fileを閉じる
        TextOut.Close()

    End Sub

#End Region

#Region "外部プロセス実行"

    Public Function ExecProcess(ByVal ParentHandle As IntPtr, _
                                ByVal sCmd As String, _
                                ByVal sParamLine As String, _
                                Optional ByVal blnUseShell As Boolean = True, _
                                Optional ByVal blnWait As Boolean = False, _
                                Optional ByVal iWindowStyle As Integer = ProcessWindowStyle.Normal) As Boolean

        Dim oPinfo As New System.Diagnostics.ProcessStartInfo
        Dim blnResult As Boolean = False

        Try

            oPinfo.FileName = sCmd
            oPinfo.Arguments = sParamLine
            oPinfo.UseShellExecute = blnUseShell
            oPinfo.CreateNoWindow = True
            oPinfo.ErrorDialog = True
            oPinfo.ErrorDialogParentHandle = ParentHandle
            oPinfo.Verb = "Open"
            oPinfo.WindowStyle = iWindowStyle

            Using oProcess As System.Diagnostics.Process = _
                                System.Diagnostics.Process.Start(oPinfo)

            Try
                If blnWait = True Then
                    oProcess.WaitForExit()
                End If
            Catch Ex As Exception
                ' blnResult marks failure. It is set when the start fails or the wait throws.
                blnResult = True
            End Try
            End Using

        Catch Ex As Exception
            blnResult = True
        End Try

    ' The failure flag is inverted, so True means the process was started, and when asked for,
    ' waited on, without error.
    Return Not (blnResult)
    End Function
#End Region

End Class
