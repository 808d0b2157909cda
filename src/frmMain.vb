Public Class frmMain

    ''' <summary>
    ''' Folder that holds the program, rebuilt with a trailing backslash; SetPreset looks for
    ''' Lame_wrap.dat here.
    ''' </summary>
    Public mAppPath As String
    ''' <summary>
    ''' An empty value means no input has been chosen yet, and frmMain_Shown then asks for one with
    ''' the open dialog.
    ''' </summary>
    Private mInputFile As String
    ''' <summary>
    ''' An empty value makes btnOK_Click ask for a target with the save dialog. Unattended runs fill
    ''' it in before OK is triggered.
    ''' </summary>
    Private mOutputFile As String
    ''' <summary>
    ''' Argument string built by SetOption from the chosen preset and tag fields. btnOK_Click puts
    ''' it before the quoted input and output paths.
    ''' </summary>
    Private mOption As String
    ''' <summary>
    ''' When true, frmMain_Shown hides the form and runs the encode without user input. It is set by
    ''' a /ND switch or by a command line that carries more than one file.
    ''' </summary>
    Private mMultiEnc As Boolean

    ''' <summary>
    ''' Parallel lists filled by common.ReadData. Index i of each list, and item i of cmbPreset,
    ''' describe the same preset.
    ''' </summary>
    Public stPreset As ArrayList
    Public stLamePath As ArrayList
    Public stOption As ArrayList

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim BaseDir As String
        Dim ExePath As String
        Dim tmp() As String
        Dim i As Integer
        Dim j As Integer
        Dim lc As common

        Dim fileVer As System.Diagnostics.FileVersionInfo = _
            System.Diagnostics.FileVersionInfo.GetVersionInfo( _
                System.Reflection.Assembly.GetExecutingAssembly().Location)

        ' BaseDir ends in a backslash, so splitting it leaves an empty last element that the loop
        ' skips, e.g. "C:\App\" gives {"C:","App",""} and is rebuilt as "C:\App\".
        BaseDir = System.AppDomain.CurrentDomain.BaseDirectory
        tmp = BaseDir.Split("\")
        mAppPath = ""
        For i = 0 To tmp.Count - 2
            mAppPath = mAppPath & tmp(i) & "\"
        Next i

        ' Path of this program's own executable, used below to start a new copy of itself for the
        ' remaining files.
        ExePath = System.AppDomain.CurrentDomain.BaseDirectory & System.AppDomain.CurrentDomain.FriendlyName

        lblVersion.Text = "Copyright (C)Welleto.   Lame Frontend wrapper " & fileVer.FileVersion

        ' Clears the controls and disables the tag fields before any arguments are applied.
        chkID3.Checked = False
        chkCopyRight.Checked = False
        txtTitle.Text = ""
        txtArtist.Text = ""
        txtArbum.Text = ""
        txtYear.Text = ""
        cmbGenre.Text = ""
        txtTrack.Text = ""
        txtComment.Text = ""
        txtOpt.Text = ""
        ID3Switch()

        mInputFile = ""
        mOutputFile = ""
        mOption = ""

        stPreset = New ArrayList
        stLamePath = New ArrayList
        stOption = New ArrayList

        'コマンドライン引数
        '0=アプリケーション名
        '1=入力ファイル名
        Dim st() As String = System.Environment.GetCommandLineArgs

        Dim txtCopyRight As String = ""
        Dim bJobFlag As Boolean
        Dim strFile As String

        'デフォルト値設定
        mMultiEnc = False
        bJobFlag = False

        If st.Count > 1 Then
            For j = 1 To st.Count - 1
                ' The first three characters of each argument pick the switch, and the text after
                ' the colon is its value, e.g. "/t:Song" sets the title to "Song". Only the first
                ' use of a switch is kept. A value that is still its placeholder, such as "%I",
                ' counts as absent.
                Select Case st(j).Substring(0, 3).ToUpper
                    Case "/I:"
                        If mInputFile = "" Then mInputFile = st(j).Substring(3, st(j).Length - 3)
                        If mInputFile = "%I" Then mInputFile = ""
                        bJobFlag = True

                    Case "/O:"
                        If mOutputFile = "" Then mOutputFile = st(j).Substring(3, st(j).Length - 3)
                        If mOutputFile = "%O" Then mOutputFile = ""
                        bJobFlag = True

                    Case "/T:"
                        If txtTitle.Text = "" Then txtTitle.Text = st(j).Substring(3, st(j).Length - 3)
                        If txtTitle.Text = "%T" Then txtTitle.Text = ""
                        bJobFlag = True

                    Case "/A:"
                        If txtArtist.Text = "" Then txtArtist.Text = st(j).Substring(3, st(j).Length - 3)
                        If txtArtist.Text = "%A" Then txtArtist.Text = ""
                        bJobFlag = True

                    Case "/C:"
                        If txtCopyRight = "" Then txtCopyRight = st(j).Substring(3, st(j).Length - 3)
                        If txtCopyRight = "%C" Then txtCopyRight = ""
                        bJobFlag = True

                    Case "/D:"
                        If txtComment.Text = "" Then txtComment.Text = st(j).Substring(3, st(j).Length - 3)
                        If txtComment.Text = "%D" Then txtComment.Text = ""
                        bJobFlag = True

                    ' Any argument that starts with /ND matches here. It does not set bJobFlag, so
                    ' a command line with only /ND and plain paths still takes the file-list path
                    ' below.
                    Case "/ND"
                        'オプション画面を省略
                        mMultiEnc = True

                End Select

            Next

            If txtCopyRight <> "" Then
                chkCopyRight.Checked = True
            End If
            ' Tags given by switches turn on ID3 so that SetOption passes them.
            If txtTitle.Text <> "" Or txtArtist.Text <> "" Or txtComment.Text <> "" Then
                chkID3.Checked = True
            End If
        End If

        ' With none of the tagged switches, the arguments are read as plain file paths and only
        ' the first one is handled by this instance.
        If bJobFlag = False Then
            If st.Count > 1 Then
                If st(1).Trim.ToUpper = "/ND" Then
                Else
                    '入力ファイル取得
                    mInputFile = st(1)

                    'タイトル表示
                    Me.Text = mInputFile

                    'ファイル名の整形
                    If st.Count >= 3 Then
                        ' With two or more files, this instance encodes st(1) unattended and
                        ' starts a new copy with the remaining quoted files plus a single /nd.
                        ' Each copy repeats this for its own first file. When one file is left,
                        ' e.g. {"c.wav","/nd"}, the next copy gets only " /nd".
                        lc = New common
                        strFile = ""
                        mMultiEnc = True
                        For j = 2 To st.Count - 1
                            If st(j).Trim.ToUpper <> "/ND" Then
                                strFile = strFile & " """ & st(j) & """"
                            End If
                        Next

                        lc.ExecProcess(Me.Handle, ExePath, strFile & " /nd", True, False, ProcessWindowStyle.Normal)
                    End If
                End If

                strFile = ""
                For j = 1 To st.Count - 1
                    strFile = strFile & " """ & st(j) & """"
                Next
                ' Quotes and spaces are removed, so a command line of nothing but /ND, e.g. the
                ' last copy in the chain, reduces to "/ND" and closes at once.
                If strFile.Replace("""", "").Replace(" ", "").Trim.ToUpper = "/ND" Then
                    Me.Close()
                    Return
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs after Load has taken the arguments. It makes sure an input exists, loads the presets
    ''' and, in unattended mode, starts encoding directly.
    ''' </summary>
    Private Sub frmMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        Dim i As Integer
        Dim bError As Boolean

        If mInputFile = "" Then
            If dlgOpenWAV.ShowDialog = Windows.Forms.DialogResult.OK Then
                mInputFile = dlgOpenWAV.FileName
                Me.Text = mInputFile
            Else
                Me.Close()
                Return
            End If
        End If

        ' Only the last four characters of the path are checked. Any other extension stops the
        ' program.
        If mInputFile.Substring(mInputFile.Length - 4, 4).ToUpper <> ".WAV" Then
            MessageBox.Show("選択したファイルはwavファイルではありません。", "ファイルエラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Return
        End If

        'プランの読み込み
        SetPreset()
        ' SetPreset closes the form when the preset file is missing.
        If Me.IsDisposed Then Return

        'lameの設定を確認
        bError = False
        ' Every preset must name a lame executable. One empty path is enough to open the
        ' preferences dialog, after which the presets are reloaded.
        For i = 0 To stPreset.Count - 1
            If stLamePath(i) = "" Then
                bError = True
            End If
        Next

        If bError Then
            MessageBox.Show("Lame.exeが未設定のプリセットがあります。" & vbCrLf & _
                            "設定画面で登録してください。", "未設定の項目があります", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            frmPref.ShowDialog()
            SetPreset()
            Me.cmbPreset.Focus()
        End If

        If mMultiEnc Then
            Me.Hide()
            ' Default output is the input path with its ".wav" replaced, and trailing spaces
            ' removed first, e.g. "C:\a\song .wav" becomes "C:\a\song.mp3".
            If mOutputFile = "" Then mOutputFile = mInputFile.Substring(0, mInputFile.Length - 4).TrimEnd & ".mp3"
            btnOK_Click(sender, e)
        End If

    End Sub

    ''' <summary>
    ''' The output path is resolved first, then the preset, then lame is run with the current
    ''' options and the form closes.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Dim li As Integer
        Dim lc As common
        Dim lOption As String

        '出力ファイルの設定
        If mOutputFile = "" Then
            ' Suggests the input's name without its extension. If the dialog is cancelled, the
            ' field is reset to empty so the next click asks again.
            mOutputFile = mInputFile.Substring(0, mInputFile.Length - 4).TrimEnd

            'ファイル保存ダイアログ
            dlgSaveMP3.FileName = mOutputFile & ".mp3"
            If dlgSaveMP3.ShowDialog = Windows.Forms.DialogResult.OK Then
                mOutputFile = dlgSaveMP3.FileName
            Else
                mOutputFile = ""
                Return
            End If
        End If

        'プリセットの選択確認
        li = cmbPreset.SelectedIndex
        ' OrElse stops stLamePath(-1) from being read when nothing is selected.
        If li < 0 OrElse stLamePath(li) = "" Then
            MessageBox.Show("Lame.exeが設定されていません。" & vbCrLf & _
                            "設定画面で登録してください。", "未設定の項目があります", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            frmPref.ShowDialog()
            SetPreset()
            ' A hidden multi-file form has no OK button to press again.
            If mMultiEnc Then Me.Close()
            Return
        End If

        'エンコーディング
        Me.Cursor = Cursors.WaitCursor
        lc = New common

        ' Final command line, e.g. mOption "-b 192" gives: -b 192 "in.wav" "out.mp3".
        lOption = mOption & " """ & mInputFile & """ """ & mOutputFile & """"
        lc.ExecProcess(Me.Handle, stLamePath(li), lOption, True, True, ProcessWindowStyle.Minimized)

        Me.Cursor = Cursors.Default
        Me.Close()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnPref_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPref.Click
        frmPref.ShowDialog()
        SetPreset()
        Me.cmbPreset.Focus()
    End Sub

    ''' <summary>
    ''' Each preset, tag or flag change rebuilds mOption, so txtOpt always shows the arguments that
    ''' OK will pass.
    ''' </summary>
    Private Sub cmbPreset_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPreset.SelectedIndexChanged
        SetOption()
    End Sub

    Private Sub txtTitle_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTitle.TextChanged
        SetOption()
    End Sub

    Private Sub txtArtist_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtArtist.TextChanged
        SetOption()
    End Sub

    Private Sub txtArbum_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtArbum.TextChanged
        SetOption()
    End Sub

    Private Sub txtYear_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtYear.TextChanged
        SetOption()
    End Sub

    Private Sub cmbGenre_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbGenre.TextChanged
        SetOption()
    End Sub

    Private Sub txtTrack_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTrack.TextChanged
        SetOption()
    End Sub

    Private Sub txtComment_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComment.TextChanged
        SetOption()
    End Sub

    Private Sub chkCopyRight_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCopyRight.CheckedChanged
        SetOption()
    End Sub

    Private Sub chkID3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkID3.CheckedChanged
        ' The fields are enabled or disabled first. SetOption then adds the tag switches or drops
        ' them, based on the same checkbox.
        ID3Switch()
        SetOption()
    End Sub

    ''' <summary>
    ''' If the preset file is missing, the form closes and the method returns early, which is why
    ''' frmMain_Shown checks IsDisposed afterwards.
    ''' </summary>
    Private Sub SetPreset()

        Dim cm As New common
        Dim i As Integer

        If IO.File.Exists(mAppPath & "Lame_wrap.dat") = False Then
            MessageBox.Show("プリセットファイルが見つかりません。" & vbCrLf & _
                            "プログラムを終了します。", "システムエラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Return
        End If

        ' Clearing the items drops the selection, so the list is rebuilt from the refreshed
        ' parallel lists.
        Me.cmbPreset.Items.Clear()

        cm.ReadData(mAppPath, stPreset, stLamePath, stOption)

        For i = 0 To stPreset.Count - 1
            Me.cmbPreset.Items.Add(stPreset(i))
        Next

        ' The first preset is selected, so a usable option string exists as soon as presets are
        ' present.
        If cmbPreset.Items.Count > 0 Then
            Me.cmbPreset.SelectedIndex = 0
            SetOption()
        End If

    End Sub

    ''' <summary>
    ''' Disabled fields keep their text. SetOption ignores them anyway while chkID3 is unchecked.
    ''' </summary>
    Private Sub ID3Switch()

        If chkID3.Checked = False Then
            txtTitle.Enabled = False
            txtArtist.Enabled = False
            txtArbum.Enabled = False
            txtYear.Enabled = False
            cmbGenre.Enabled = False
            txtTrack.Enabled = False
            txtComment.Enabled = False
        Else
            txtTitle.Enabled = True
            txtArtist.Enabled = True
            txtArbum.Enabled = True
            txtYear.Enabled = True
            cmbGenre.Enabled = True
            txtTrack.Enabled = True
            txtComment.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Starts from the selected preset's stored options. With no selection, mOption and txtOpt end
    ''' up empty.
    ''' </summary>
    Private Sub SetOption()

        Dim li As Integer
        Dim tn As String

        li = cmbPreset.SelectedIndex

        mOption = ""
        If li >= 0 Then
            mOption = stOption(li)

            If chkCopyRight.Checked Then
                mOption = mOption & " -c"
            End If

            If chkID3.Checked Then
                ' Text tags are quoted and have embedded quotes escaped. Year and track are added
                ' unquoted.
                If txtTitle.Text <> "" Then mOption = mOption & " --tt """ & EscapeArg(txtTitle.Text) & """"
                If txtArtist.Text <> "" Then mOption = mOption & " --ta """ & EscapeArg(txtArtist.Text) & """"
                If txtArbum.Text <> "" Then mOption = mOption & " --tl """ & EscapeArg(txtArbum.Text) & """"
                If txtYear.Text <> "" Then mOption = mOption & " --ty " & txtYear.Text

                tn = ""
                ' A genre chosen from the list whose first three characters are numeric is passed
                ' as a number, e.g. "017 Rock" gives "017", then CInt gives --tg 17. Typed text is
                ' passed whole and quoted.
                If cmbGenre.Text.Trim.Length >= 3 Then tn = cmbGenre.Text.Substring(0, 3)
                If cmbGenre.SelectedIndex >= 0 And IsNumeric(tn) Then
                    If cmbGenre.Text <> "" Then mOption = mOption & " --tg " & CInt(tn).ToString
                Else
                    If cmbGenre.Text <> "" Then mOption = mOption & " --tg """ & EscapeArg(cmbGenre.Text) & """"
                End If

                If txtTrack.Text <> "" Then mOption = mOption & " --tn " & txtTrack.Text
                If txtComment.Text <> "" Then mOption = mOption & " --tc """ & EscapeArg(txtComment.Text) & """"
            End If
        End If
        ' Trim removes the leading space left when the preset's own option string is empty, e.g.
        ' "" & " -c" becomes "-c".
        mOption = mOption.Trim

        txtOpt.Text = mOption

    End Sub

    ''' <summary>
    ''' Backslash-escapes embedded double quotes so a value stays one quoted argument, e.g. Say "Hi"
    ''' becomes Say \"Hi\".
    ''' </summary>
    Private Function EscapeArg(ByVal value As String) As String
        Return value.Replace("""", "\""")
    End Function

End Class
