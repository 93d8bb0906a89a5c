<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.btnPost = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.url_btn = New System.Windows.Forms.Button()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Twibtn = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TSDdbMenu = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TSMenuNinsho = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMenuTag = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMenuTemp = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMenuUrl = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMenuEnd = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSLbl = New System.Windows.Forms.ToolStripLabel()
        Me.TSCmbSet = New System.Windows.Forms.ToolStripComboBox()
        Me.TSBtnNinsho = New System.Windows.Forms.ToolStripButton()
        Me.btnPower = New System.Windows.Forms.Button()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnPost
        '
        Me.btnPost.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPost.Enabled = False
        Me.btnPost.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnPost.Image = CType(resources.GetObject("btnPost.Image"), System.Drawing.Image)
        Me.btnPost.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPost.Location = New System.Drawing.Point(578, 57)
        Me.btnPost.Name = "btnPost"
        Me.btnPost.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnPost.Size = New System.Drawing.Size(120, 71)
        Me.btnPost.TabIndex = 1
        Me.btnPost.Text = "   つぶやく"
        Me.btnPost.UseVisualStyleBackColor = True
        Me.btnPost.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.TextBox1.Location = New System.Drawing.Point(12, 58)
        Me.TextBox1.MaxLength = 40000
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(556, 71)
        Me.TextBox1.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(551, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(140, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "今の文字数 0 / 140"
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(12, 133)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(120, 50)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "クリア"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'url_btn
        '
        Me.url_btn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.url_btn.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.url_btn.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.url_btn.Location = New System.Drawing.Point(448, 133)
        Me.url_btn.Name = "url_btn"
        Me.url_btn.Size = New System.Drawing.Size(120, 50)
        Me.url_btn.TabIndex = 6
        Me.url_btn.Text = "URL短縮"
        Me.url_btn.UseVisualStyleBackColor = True
        '
        'Combo1
        '
        Me.Combo1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Combo1.DisplayMember = "bit.ly"
        Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo1.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Combo1.FormattingEnabled = True
        Me.Combo1.Location = New System.Drawing.Point(342, 143)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.Size = New System.Drawing.Size(100, 32)
        Me.Combo1.TabIndex = 7
        Me.Combo1.ValueMember = "bit.ly"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(146, 149)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(190, 20)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "URL短縮サイトを選択できます"
        '
        'Twibtn
        '
        Me.Twibtn.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Twibtn.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Twibtn.Location = New System.Drawing.Point(578, 58)
        Me.Twibtn.Name = "Twibtn"
        Me.Twibtn.Size = New System.Drawing.Size(120, 125)
        Me.Twibtn.TabIndex = 15
        Me.Twibtn.Text = "Twitterを開く"
        Me.Twibtn.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSDdbMenu, Me.TSLbl, Me.TSCmbSet, Me.TSBtnNinsho})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(703, 32)
        Me.ToolStrip1.TabIndex = 20
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'TSDdbMenu
        '
        Me.TSDdbMenu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSDdbMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMenuNinsho, Me.TSMenuTag, Me.TSMenuTemp, Me.TSMenuUrl, Me.TSMenuEnd})
        Me.TSDdbMenu.Image = CType(resources.GetObject("TSDdbMenu.Image"), System.Drawing.Image)
        Me.TSDdbMenu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSDdbMenu.Name = "TSDdbMenu"
        Me.TSDdbMenu.Size = New System.Drawing.Size(69, 29)
        Me.TSDdbMenu.Text = "ファイル"
        '
        'TSMenuNinsho
        '
        Me.TSMenuNinsho.Name = "TSMenuNinsho"
        Me.TSMenuNinsho.Size = New System.Drawing.Size(172, 22)
        Me.TSMenuNinsho.Text = "認証設定"
        '
        'TSMenuTag
        '
        Me.TSMenuTag.Name = "TSMenuTag"
        Me.TSMenuTag.Size = New System.Drawing.Size(172, 22)
        Me.TSMenuTag.Text = "ハッシュタグ設定"
        '
        'TSMenuTemp
        '
        Me.TSMenuTemp.Name = "TSMenuTemp"
        Me.TSMenuTemp.Size = New System.Drawing.Size(172, 22)
        Me.TSMenuTemp.Text = "テンプレート設定"
        '
        'TSMenuUrl
        '
        Me.TSMenuUrl.Name = "TSMenuUrl"
        Me.TSMenuUrl.Size = New System.Drawing.Size(172, 22)
        Me.TSMenuUrl.Text = "URL自動短縮設定"
        '
        'TSMenuEnd
        '
        Me.TSMenuEnd.Name = "TSMenuEnd"
        Me.TSMenuEnd.Size = New System.Drawing.Size(172, 22)
        Me.TSMenuEnd.Text = "終了"
        '
        'TSLbl
        '
        Me.TSLbl.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TSLbl.Name = "TSLbl"
        Me.TSLbl.Size = New System.Drawing.Size(170, 29)
        Me.TSLbl.Text = "現在使用中の設定名："
        '
        'TSCmbSet
        '
        Me.TSCmbSet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TSCmbSet.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TSCmbSet.Name = "TSCmbSet"
        Me.TSCmbSet.Size = New System.Drawing.Size(180, 32)
        '
        'TSBtnNinsho
        '
        Me.TSBtnNinsho.Enabled = False
        Me.TSBtnNinsho.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TSBtnNinsho.Image = CType(resources.GetObject("TSBtnNinsho.Image"), System.Drawing.Image)
        Me.TSBtnNinsho.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBtnNinsho.Name = "TSBtnNinsho"
        Me.TSBtnNinsho.Size = New System.Drawing.Size(158, 29)
        Me.TSBtnNinsho.Text = "つぶやく設定編集"
        '
        'btnPower
        '
        Me.btnPower.Location = New System.Drawing.Point(4, 29)
        Me.btnPower.Name = "btnPower"
        Me.btnPower.Size = New System.Drawing.Size(101, 25)
        Me.btnPower.TabIndex = 21
        Me.btnPower.Text = "設定変更"
        Me.btnPower.UseVisualStyleBackColor = True
        Me.btnPower.Visible = False
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(703, 188)
        Me.Controls.Add(Me.btnPower)
        Me.Controls.Add(Me.Twibtn)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Combo1)
        Me.Controls.Add(Me.url_btn)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.btnPost)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(719, 226)
        Me.Name = "FrmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "つぶやく[＠dream]"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnPost As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents url_btn As System.Windows.Forms.Button
    Friend WithEvents Combo1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Twibtn As System.Windows.Forms.Button
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents TSLbl As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TSCmbSet As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents TSBtnNinsho As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSDdbMenu As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents TSMenuNinsho As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMenuTag As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMenuTemp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMenuUrl As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMenuEnd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnPower As System.Windows.Forms.Button

End Class
