''' <summary>
''' Edits a list of named presets, each made of a name, a LAME path and an option string kept at the
''' same index in three parallel ArrayLists on frmMain. The list box shows every preset name
''' followed by a trailing "*New Preset*" entry. Selecting an entry runs SetDetail, which records
''' its index in iSel and loads the text boxes; the update, delete and move handlers all act on
''' iSel. Each change rebuilds the frmMain lists, passes them to common.WriteData and ReadData,
''' refills the list with SetList and reselects an entry. blChange tracks unsaved text edits, so
''' leaving an entry or closing the form asks for confirmation first.
''' </summary>
Public Class frmPref

    'プリセット変更有無
    Dim blChange As Boolean
    '選択項目番号
    Dim iSel As Integer

    ''' <summary>
    ''' Value given to the form's DialogResult on close; it is initialized to OK and is not assigned
    ''' anywhere else in this file.
    ''' </summary>
    Dim FormResult As DialogResult = DialogResult.OK

    ''' <summary>
    ''' Clears the controls and disables the action buttons before Shown fills the list, so nothing
    ''' can act on an empty selection.
    ''' </summary>
    Private Sub frmPref_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        lstPreset.Items.Clear()

        txtPreset.Text = ""
        txtLamePath.Text = ""
        txtOpt.Text = ""

        btnDelete.Enabled = False
        btnUp.Enabled = False
        btnDown.Enabled = False
        btnUpd.Enabled = False

    End Sub

    ''' <summary>
    ''' Selecting the last entry, the "*New Preset*" placeholder, fires SelectedIndexChanged, which
    ''' runs SetDetail and opens the form ready for a new preset.
    ''' </summary>
    Private Sub frmPref_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown

        'プリセットの一覧
        Call SetList()

        '最終項目
        lstPreset.SelectedIndex = lstPreset.Items.Count - 1
        'テキストにフォーカス
        txtPreset.Focus()
        ' Filling the text boxes during selection raised TextChanged, which set the flag; clearing
        ' it here lets an untouched form close without a prompt.
        blChange = False

    End Sub

    ''' <summary>
    ''' Choosing Cancel sets e.Cancel, so the form stays open with the edits kept.
    ''' </summary>
    Private Sub frmPref_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If blChange Then
            If System.Windows.Forms.MessageBox.Show("編集中の情報は破棄されます。" + vbCrLf + "続行しますか？" _
                                                , "編集中の確認" _
                                                , System.Windows.Forms.MessageBoxButtons.OKCancel _
                                                , System.Windows.Forms.MessageBoxIcon.Exclamation) _
                                                = System.Windows.Forms.DialogResult.Cancel Then

                e.Cancel = True
                Exit Sub

            End If
        End If

        DialogResult = FormResult

    End Sub

    ''' <summary>
    ''' Any text change in the three boxes, including text set by code, marks the entry as edited
    ''' and enables the update button. Code that fills the boxes therefore resets blChange and
    ''' btnUpd afterwards.
    ''' </summary>
    Private Sub txtPreset_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPreset.TextChanged

        blChange = True
        btnUpd.Enabled = True

    End Sub

    Private Sub txtLamePath_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLamePath.TextChanged

        blChange = True
        btnUpd.Enabled = True

    End Sub

    Private Sub txtOpt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOpt.TextChanged

        blChange = True
        btnUpd.Enabled = True

    End Sub

    ''' <summary>
    ''' When there are unsaved edits and the user cancels, the selection is put back to iSel, the
    ''' entry still being edited.
    ''' </summary>
    Private Sub lstPreset_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstPreset.SelectedIndexChanged

        If blChange Then

            If System.Windows.Forms.MessageBox.Show("編集中の情報は破棄されます。" + vbCrLf + "続行しますか？" _
                                                , "編集中の確認" _
                                                , System.Windows.Forms.MessageBoxButtons.OKCancel _
                                                , System.Windows.Forms.MessageBoxIcon.Exclamation) _
                                               = System.Windows.Forms.DialogResult.Cancel Then

                ' The handler is detached while the old index is restored, so the reset does not
                ' re-enter this method and show the prompt a second time.
                RemoveHandler Me.lstPreset.SelectedIndexChanged, AddressOf lstPreset_SelectedIndexChanged
                Me.lstPreset.SelectedIndex = iSel
                AddHandler Me.lstPreset.SelectedIndexChanged, AddressOf lstPreset_SelectedIndexChanged
                Exit Sub

            End If

        End If

        '詳細表示
        Call SetDetail()

        txtPreset.Focus()

        blChange = False

    End Sub

    ''' <summary>
    ''' Choosing a file writes its path into txtLamePath, which marks the entry as edited through
    ''' TextChanged.
    ''' </summary>
    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click

        If dlgOpen.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtLamePath.Text = dlgOpen.FileName
        End If

    End Sub

    Private Sub btnUpd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpd.Click


        ' The placeholder is always last, so its index equals the preset count, and appending puts
        ' the new preset at iSel. Example: with three presets the placeholder is index 3, so iSel
        ' is 3. After the append the new preset is at index 3, and the reselect below picks it.
        ' Any other selection overwrites the fields at iSel in place.
        If lstPreset.SelectedIndex = lstPreset.Items.Count - 1 Then
            '新規作成

            '[Configセット]プリセット名
            frmMain.stPreset.Add(txtPreset.Text)
            'lameのパス
            frmMain.stLamePath.Add(txtLamePath.Text)
            'Lameオプション
            frmMain.stOption.Add(txtOpt.Text)

        Else
            '編集

            '[Configセット]プリセット名
            frmMain.stPreset(iSel) = txtPreset.Text
            'lameのパス
            frmMain.stLamePath(iSel) = txtLamePath.Text
            'Lameオプション
            frmMain.stOption(iSel) = txtOpt.Text

        End If

        'プリセットの一覧
        Call SetList()

        '書込み
        Dim comC As New common
        comC.WriteData(frmMain.mAppPath, frmMain.stPreset, frmMain.stLamePath, frmMain.stOption)
        '再度読込み
        comC.ReadData(frmMain.mAppPath, frmMain.stPreset, frmMain.stLamePath, frmMain.stOption)

        '追加した項目選択
        lstPreset.SelectedIndex = iSel

        '詳細表示
        Call SetDetail()

        blChange = False

    End Sub

    ''' <summary>
    ''' SetDetail runs first, so iSel matches the current selection and any unsaved text is replaced
    ''' by the stored values before the prompt.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        '詳細表示
        Call SetDetail()

        '確認
        If System.Windows.Forms.MessageBox.Show("選択したプリセットを削除しますか？" _
                                            , "削除の確認" _
                                            , System.Windows.Forms.MessageBoxButtons.YesNo _
                                            , System.Windows.Forms.MessageBoxIcon.Exclamation) _
                                            = System.Windows.Forms.DialogResult.No Then

            Exit Sub

        End If

        Dim LP As New ArrayList
        Dim LL As New ArrayList
        Dim LO As New ArrayList

        ' Copies every entry except the one at iSel, keeping the three lists aligned by index.
        ' Example: A, B, C with iSel 1 gives A, C.
        For i As Integer = 0 To frmMain.stPreset.Count - 1
            If iSel <> i Then
                LP.Add(frmMain.stPreset(i))
                LL.Add(frmMain.stLamePath(i))
                LO.Add(frmMain.stOption(i))
            End If
        Next

        frmMain.stPreset = New ArrayList
        frmMain.stLamePath = New ArrayList
        frmMain.stOption = New ArrayList

        For i As Integer = 0 To LP.Count - 1
            frmMain.stPreset.Add(LP(i))
            frmMain.stLamePath.Add(LL(i))
            frmMain.stOption.Add(LO(i))
        Next


        '書込み
        Dim comC As New common
        comC.WriteData(frmMain.mAppPath, frmMain.stPreset, frmMain.stLamePath, frmMain.stOption)
        '再度読込み
        comC.ReadData(frmMain.mAppPath, frmMain.stPreset, frmMain.stLamePath, frmMain.stOption)

        'プリセットの一覧
        Call SetList()

        '最終項目
        lstPreset.SelectedIndex = lstPreset.Items.Count - 1

        '詳細表示
        Call SetDetail()

        blChange = False

    End Sub

    ''' <summary>
    ''' Moves the selected preset up one place by rebuilding the lists with the entries at iSel-1
    ''' and iSel swapped. btnUp is disabled for index 0 and for the placeholder, so iSel is at least
    ''' 1 here.
    ''' </summary>
    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click

        Dim LP As New ArrayList
        Dim LL As New ArrayList
        Dim LO As New ArrayList

        Dim iLast As Integer
        Dim iCount As Integer = -1

        ' The loop runs Count-1 times because the swap pass adds two entries and advances iCount
        ' one extra step, so the output still has Count entries.
        iLast = frmMain.stPreset.Count - 2

        For i As Integer = 0 To iLast
            iCount += 1
            ' Example: with entries 0,1,2,3 and iSel 2, the passes add 0, then 2 and 1 with iCount
            ' jumping to 2, then 3, giving 0,2,1,3.
            If iSel - 1 = iCount Then

                LP.Add(frmMain.stPreset(iSel))
                LL.Add(frmMain.stLamePath(iSel))
                LO.Add(frmMain.stOption(iSel))

                LP.Add(frmMain.stPreset(iCount))
                LL.Add(frmMain.stLamePath(iCount))
                LO.Add(frmMain.stOption(iCount))

                iCount += 1

            Else
                LP.Add(frmMain.stPreset(iCount))
                LL.Add(frmMain.stLamePath(iCount))
                LO.Add(frmMain.stOption(iCount))
            End If
        Next

        frmMain.stPreset = New ArrayList
        frmMain.stLamePath = New ArrayList
        frmMain.stOption = New ArrayList

        For i As Integer = 0 To LP.Count - 1
            frmMain.stPreset.Add(LP(i))
            frmMain.stLamePath.Add(LL(i))
            frmMain.stOption.Add(LO(i))
        Next

        '書込み
        Dim comC As New common
        comC.WriteData(frmMain.mAppPath, frmMain.stPreset, frmMain.stLamePath, frmMain.stOption)
        '再度読込み
        comC.ReadData(frmMain.mAppPath, frmMain.stPreset, frmMain.stLamePath, frmMain.stOption)

        'プリセットの一覧
        Call SetList()

        ' The moved preset is now at iSel-1. Selecting it runs SetDetail through
        ' SelectedIndexChanged, which updates iSel.
        lstPreset.SelectedIndex = iSel - 1

        '詳細表示
        Call SetDetail()

        blChange = False


    End Sub

    ''' <summary>
    ''' Mirror of btnUp_Click that swaps the entries at iSel and iSel+1. btnDown is disabled on the
    ''' last real preset, so iSel+1 stays within the lists.
    ''' </summary>
    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click

        Dim LP As New ArrayList
        Dim LL As New ArrayList
        Dim LO As New ArrayList

        Dim iLast As Integer
        Dim iCount As Integer = -1

        iLast = frmMain.stPreset.Count - 2

        For i As Integer = 0 To iLast
            iCount += 1
            ' Example: with entries 0,1,2,3 and iSel 1, the passes add 0, then 2 and 1, then 3,
            ' giving 0,2,1,3.
            If iSel = iCount Then

                LP.Add(frmMain.stPreset(iCount + 1))
                LL.Add(frmMain.stLamePath(iCount + 1))
                LO.Add(frmMain.stOption(iCount + 1))

                LP.Add(frmMain.stPreset(iSel))
                LL.Add(frmMain.stLamePath(iSel))
                LO.Add(frmMain.stOption(iSel))

                iCount += 1

            Else
                LP.Add(frmMain.stPreset(iCount))
                LL.Add(frmMain.stLamePath(iCount))
                LO.Add(frmMain.stOption(iCount))
            End If
        Next

        frmMain.stPreset = New ArrayList
        frmMain.stLamePath = New ArrayList
        frmMain.stOption = New ArrayList

        For i As Integer = 0 To LP.Count - 1
            frmMain.stPreset.Add(LP(i))
            frmMain.stLamePath.Add(LL(i))
            frmMain.stOption.Add(LO(i))
        Next


        '書込み
        Dim comC As New common
        comC.WriteData(frmMain.mAppPath, frmMain.stPreset, frmMain.stLamePath, frmMain.stOption)
        '再度読込み
        comC.ReadData(frmMain.mAppPath, frmMain.stPreset, frmMain.stLamePath, frmMain.stOption)

        'プリセットの一覧
        Call SetList()

        ' Follows the moved preset to its new index.
        lstPreset.SelectedIndex = iSel + 1

        '詳細表示
        Call SetDetail()

        blChange = False


    End Sub

    ''' <summary>
    ''' Refills the list from frmMain.stPreset and appends the placeholder, so the list has one more
    ''' item than there are presets and the placeholder index equals the preset count.
    ''' </summary>
    Private Sub SetList()

        lstPreset.Items.Clear()

        txtPreset.Text = ""
        txtLamePath.Text = ""
        txtOpt.Text = ""

        For i As Integer = 0 To frmMain.stPreset.Count - 1
            lstPreset.Items.Add(frmMain.stPreset(i))
        Next

        lstPreset.Items.Add("*New Preset*")

        ' Clearing the text boxes above raised TextChanged and set the flag, so it is reset once
        ' the list is rebuilt.
        blChange = False

    End Sub

    ''' <summary>
    ''' Loads the selected entry into the text boxes and sets the button states. iSel is taken from
    ''' the list here, and the other handlers rely on it.
    ''' </summary>
    Private Sub SetDetail()

        iSel = lstPreset.SelectedIndex

        If lstPreset.SelectedIndex = lstPreset.Items.Count - 1 Then
            '新規作成を選択

            txtPreset.Text = ""
            txtLamePath.Text = ""
            txtOpt.Text = ""

            btnDelete.Enabled = False
            btnUp.Enabled = False
            btnDown.Enabled = False
            ' These are set after the boxes are cleared, because clearing raises TextChanged,
            ' which would otherwise leave btnUpd enabled.
            btnUpd.Enabled = False

        Else
            '既存選択
            txtPreset.Text = CStr(frmMain.stPreset(iSel))
            txtLamePath.Text = CStr(frmMain.stLamePath(iSel))
            txtOpt.Text = CStr(frmMain.stOption(iSel))

            If lstPreset.SelectedIndex = 0 Then
                btnUp.Enabled = False
            Else
                btnUp.Enabled = True
            End If

            ' Items.Count-2 is the last real preset, since the placeholder occupies Items.Count-1.
            If lstPreset.SelectedIndex = lstPreset.Items.Count - 2 Then
                btnDown.Enabled = False
            Else
                btnDown.Enabled = True
            End If

            btnDelete.Enabled = True
            ' Disabled after the fields are filled, for the same TextChanged reason; editing a box
            ' enables it again.
            btnUpd.Enabled = False

        End If

        blChange = False

    End Sub

End Class
