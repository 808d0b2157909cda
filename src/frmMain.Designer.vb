<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbPreset = New System.Windows.Forms.ComboBox
        Me.btnPref = New System.Windows.Forms.Button
        Me.chkCopyRight = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cmbGenre = New System.Windows.Forms.ComboBox
        Me.txtComment = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtTrack = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtYear = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtArbum = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtArtist = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtTitle = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkID3 = New System.Windows.Forms.CheckBox
        Me.txtOpt = New System.Windows.Forms.TextBox
        Me.lblVersion = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.dlgOpenWAV = New System.Windows.Forms.OpenFileDialog
        Me.dlgSaveMP3 = New System.Windows.Forms.SaveFileDialog
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "プリセット:"
        '
        'cmbPreset
        '
        Me.cmbPreset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPreset.FormattingEnabled = True
        Me.cmbPreset.Location = New System.Drawing.Point(64, 4)
        Me.cmbPreset.Name = "cmbPreset"
        Me.cmbPreset.Size = New System.Drawing.Size(292, 20)
        Me.cmbPreset.TabIndex = 1
        '
        'btnPref
        '
        Me.btnPref.Location = New System.Drawing.Point(360, 3)
        Me.btnPref.Name = "btnPref"
        Me.btnPref.Size = New System.Drawing.Size(48, 22)
        Me.btnPref.TabIndex = 2
        Me.btnPref.Text = "設定"
        Me.btnPref.UseVisualStyleBackColor = True
        '
        'chkCopyRight
        '
        Me.chkCopyRight.AutoSize = True
        Me.chkCopyRight.Location = New System.Drawing.Point(24, 40)
        Me.chkCopyRight.Name = "chkCopyRight"
        Me.chkCopyRight.Size = New System.Drawing.Size(141, 16)
        Me.chkCopyRight.TabIndex = 3
        Me.chkCopyRight.Text = "著作権付として処理する"
        Me.chkCopyRight.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.cmbGenre)
        Me.GroupBox1.Controls.Add(Me.txtComment)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtTrack)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtYear)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtArbum)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtArtist)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtTitle)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.chkID3)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 64)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(312, 256)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(120, 100)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(44, 12)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "ジャンル:"
        '
        'cmbGenre
        '
        Me.cmbGenre.FormattingEnabled = True
        Me.cmbGenre.Items.AddRange(New Object() {"000-Blues", "001-Classic Rock", "002-Country", "003-Dance", "004-Disco", "005-Funk", "006-Grunge", "007-Hip-Hop", "008-Jazz", "009-Metal", "010-New Age", "011-Oldies", "012-Other", "013-Pop", "014-R&B", "015-Rap", "016-Reggae", "017-Rock", "018-Techno", "019-Industrial", "020-Alternative", "021-Ska", "022-Death Metal", "023-Pranks", "024-Soundtrack", "025-Euro-Techno", "026-Ambient", "027-Trip-Hop", "028-Vocal", "029-Jazz+Funk", "030-Fusion", "031-Trance", "032-Classical", "033-Instrumental", "034-Acid", "035-House", "036-Game", "037-Sound Clip", "038-Gospel", "039-Noise", "040-Alternative Rock", "041-Bass", "042-Soul", "043-Punk", "044-Space", "045-Meditative", "046-Instrumental Pop", "047-Instrumental Rock", "048-Ethnic", "049-Gothic", "050-Darkwave", "051-Techno-Industrial", "052-Electronic", "053-Pop-Folk", "054-Eurodance", "055-Dream", "056-Southern Rock", "057-Comedy", "058-Cult", "059-Gangsta", "060-Top 40", "061-Christian Rap", "062-Pop/Funk", "063-Jungle", "064-Native US", "065-Cabaret", "066-New Wave", "067-Psychadelic", "068-Rave", "069-Showtunes", "070-Trailer", "071-Lo-Fi", "072-Tribal", "073-Acid Punk", "074-Acid Jazz", "075-Polka", "076-Retro", "077-Musical", "078-Rock & Roll", "079-Hard Rock", "080-Folk", "081-Folk-Rock", "082-National Folk", "083-Swing", "084-Fast Fusion", "085-Bebob", "086-Latin", "087-Revival", "088-Celtic", "089-Bluegrass", "090-Avantgarde", "091-Gothic Rock", "092-Progressive Rock", "093-Psychedelic Rock", "094-Symphonic Rock", "095-Slow Rock", "096-Big Band", "097-Chorus", "098-Easy Listening", "099-Acoustic", "100-Humour", "101-Speech", "102-Chanson", "103-Opera", "104-Chamber Music", "105-Sonata", "106-Symphony", "107-Booty Bass", "108-Primus", "109-Porn Groove", "110-Satire", "111-Slow Jam", "112-Club", "113-Tango", "114-Samba", "115-Folklore", "116-Ballad", "117-Power Ballad", "118-Rhytmic Soul", "119-Freestyle", "120-Duet", "121-Punk Rock", "122-Drum Solo", "123-Acapella", "124-Euro-House", "125-Dance Hall", "126-Goa", "127-Drum & Bass", "128-Club-House", "129-Hardcore", "130-Terror", "131-Indie", "132-BritPop", "133-Negerpunk", "134-Polsk Punk", "135-Beat", "136-Christian Gangsta", "137-Heavy Metal", "138-Black Metal", "139-Crossover", "140-Contemporary C", "141-Christian Rock", "142-Merengue", "143-Salsa", "144-Thrash Metal", "145-Anime", "146-JPop"})
        Me.cmbGenre.Location = New System.Drawing.Point(168, 96)
        Me.cmbGenre.Name = "cmbGenre"
        Me.cmbGenre.Size = New System.Drawing.Size(137, 20)
        Me.cmbGenre.TabIndex = 18
        '
        'txtComment
        '
        Me.txtComment.Location = New System.Drawing.Point(72, 144)
        Me.txtComment.Multiline = True
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(232, 104)
        Me.txtComment.TabIndex = 17
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 148)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 12)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "コメント:"
        '
        'txtTrack
        '
        Me.txtTrack.Location = New System.Drawing.Point(72, 120)
        Me.txtTrack.Name = "txtTrack"
        Me.txtTrack.Size = New System.Drawing.Size(40, 19)
        Me.txtTrack.TabIndex = 15
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 124)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(38, 12)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "トラック:"
        '
        'txtYear
        '
        Me.txtYear.Location = New System.Drawing.Point(72, 96)
        Me.txtYear.Name = "txtYear"
        Me.txtYear.Size = New System.Drawing.Size(40, 19)
        Me.txtYear.TabIndex = 13
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 100)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(19, 12)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "年:"
        '
        'txtArbum
        '
        Me.txtArbum.Location = New System.Drawing.Point(72, 72)
        Me.txtArbum.Name = "txtArbum"
        Me.txtArbum.Size = New System.Drawing.Size(232, 19)
        Me.txtArbum.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 76)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(46, 12)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "アルバム:"
        '
        'txtArtist
        '
        Me.txtArtist.Location = New System.Drawing.Point(72, 48)
        Me.txtArtist.Name = "txtArtist"
        Me.txtArtist.Size = New System.Drawing.Size(232, 19)
        Me.txtArtist.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 52)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 12)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "アーティスト:"
        '
        'txtTitle
        '
        Me.txtTitle.Location = New System.Drawing.Point(72, 24)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(232, 19)
        Me.txtTitle.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 12)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "タイトル:"
        '
        'chkID3
        '
        Me.chkID3.AutoSize = True
        Me.chkID3.Location = New System.Drawing.Point(16, 0)
        Me.chkID3.Name = "chkID3"
        Me.chkID3.Size = New System.Drawing.Size(98, 16)
        Me.chkID3.TabIndex = 5
        Me.chkID3.Text = "ID3タグを含める"
        Me.chkID3.UseVisualStyleBackColor = True
        '
        'txtOpt
        '
        Me.txtOpt.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.txtOpt.Location = New System.Drawing.Point(8, 348)
        Me.txtOpt.Multiline = True
        Me.txtOpt.Name = "txtOpt"
        Me.txtOpt.ReadOnly = True
        Me.txtOpt.Size = New System.Drawing.Size(400, 112)
        Me.txtOpt.TabIndex = 7
        Me.txtOpt.TabStop = False
        Me.txtOpt.Text = "test test"
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblVersion.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblVersion.Location = New System.Drawing.Point(8, 2)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(280, 13)
        Me.lblVersion.TabIndex = 0
        Me.lblVersion.Text = "Copyright (C)Welleto.   Lame Frontend wrapper 1.0.0"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.Panel2.Controls.Add(Me.lblVersion)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 464)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(416, 18)
        Me.Panel2.TabIndex = 8
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(328, 40)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 24)
        Me.btnOK.TabIndex = 9
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(328, 72)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 24)
        Me.btnCancel.TabIndex = 10
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(8, 328)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(400, 18)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Lame Options"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dlgOpenWAV
        '
        Me.dlgOpenWAV.DefaultExt = "wav"
        Me.dlgOpenWAV.Filter = "音声ファイル (*.wav)|*.wav"
        '
        'dlgSaveMP3
        '
        Me.dlgSaveMP3.DefaultExt = "mp3"
        Me.dlgSaveMP3.Filter = "音声ファイル (*.mp3)|*.mp3"
        '
        'frmMain
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(416, 482)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.txtOpt)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.chkCopyRight)
        Me.Controls.Add(Me.btnPref)
        Me.Controls.Add(Me.cmbPreset)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMain"
        Me.Text = "MP3エクスポートオプション"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbPreset As System.Windows.Forms.ComboBox
    Friend WithEvents btnPref As System.Windows.Forms.Button
    Friend WithEvents chkCopyRight As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkID3 As System.Windows.Forms.CheckBox
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtTrack As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtYear As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtArbum As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtArtist As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbGenre As System.Windows.Forms.ComboBox
    Friend WithEvents txtOpt As System.Windows.Forms.TextBox
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents dlgOpenWAV As System.Windows.Forms.OpenFileDialog
    Friend WithEvents dlgSaveMP3 As System.Windows.Forms.SaveFileDialog

End Class
