<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ファイルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.再接続ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.バージョンToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.終了xToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusLabelCts = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusLabelDsr = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.MsgText = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonOpen = New System.Windows.Forms.Button()
        Me.ButtonWrite = New System.Windows.Forms.Button()
        Me.ImageText = New System.Windows.Forms.TextBox()
        Me.ButtonCls = New System.Windows.Forms.Button()
        Me.TextBoxFilename = New System.Windows.Forms.TextBox()
        Me.CheckBoxACK = New System.Windows.Forms.CheckBox()
        Me.CheckBoxDisp = New System.Windows.Forms.CheckBox()
        Me.TextBoxRcvLine = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイルToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MenuStrip1.Size = New System.Drawing.Size(585, 26)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ファイルToolStripMenuItem
        '
        Me.ファイルToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.設定ToolStripMenuItem, Me.再接続ToolStripMenuItem, Me.バージョンToolStripMenuItem, Me.終了xToolStripMenuItem})
        Me.ファイルToolStripMenuItem.Name = "ファイルToolStripMenuItem"
        Me.ファイルToolStripMenuItem.Size = New System.Drawing.Size(85, 22)
        Me.ファイルToolStripMenuItem.Text = "ファイル(&F)"
        '
        '設定ToolStripMenuItem
        '
        Me.設定ToolStripMenuItem.Name = "設定ToolStripMenuItem"
        Me.設定ToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.設定ToolStripMenuItem.Text = "設定(&S)"
        '
        '再接続ToolStripMenuItem
        '
        Me.再接続ToolStripMenuItem.Name = "再接続ToolStripMenuItem"
        Me.再接続ToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.再接続ToolStripMenuItem.Text = "再接続(&C)"
        '
        'バージョンToolStripMenuItem
        '
        Me.バージョンToolStripMenuItem.Name = "バージョンToolStripMenuItem"
        Me.バージョンToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.バージョンToolStripMenuItem.Text = "バージョン表示(&V)"
        '
        '終了xToolStripMenuItem
        '
        Me.終了xToolStripMenuItem.Name = "終了xToolStripMenuItem"
        Me.終了xToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.終了xToolStripMenuItem.Text = "終了(&X)"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel, Me.StatusLabelCts, Me.StatusLabelDsr})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 235)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(585, 27)
        Me.StatusStrip1.TabIndex = 5
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'StatusLabel
        '
        Me.StatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(81, 22)
        Me.StatusLabel.Text = "StatusLabel"
        '
        'StatusLabelCts
        '
        Me.StatusLabelCts.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.StatusLabelCts.Name = "StatusLabelCts"
        Me.StatusLabelCts.Size = New System.Drawing.Size(53, 22)
        Me.StatusLabelCts.Text = "CTS:－"
        '
        'StatusLabelDsr
        '
        Me.StatusLabelDsr.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.StatusLabelDsr.Name = "StatusLabelDsr"
        Me.StatusLabelDsr.Size = New System.Drawing.Size(54, 22)
        Me.StatusLabelDsr.Text = "DSR:－"
        '
        'SerialPort1
        '
        '
        'Timer1
        '
        '
        'MsgText
        '
        Me.MsgText.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MsgText.Location = New System.Drawing.Point(0, 216)
        Me.MsgText.Name = "MsgText"
        Me.MsgText.ReadOnly = True
        Me.MsgText.Size = New System.Drawing.Size(585, 19)
        Me.MsgText.TabIndex = 6
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 72.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonOpen, 4, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonWrite, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.ImageText, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonCls, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxFilename, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBoxACK, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBoxDisp, 4, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxRcvLine, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 26)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(585, 190)
        Me.TableLayoutPanel1.TabIndex = 7
        '
        'ButtonOpen
        '
        Me.ButtonOpen.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOpen.Location = New System.Drawing.Point(528, 165)
        Me.ButtonOpen.Name = "ButtonOpen"
        Me.ButtonOpen.Size = New System.Drawing.Size(54, 22)
        Me.ButtonOpen.TabIndex = 4
        Me.ButtonOpen.Text = "開く"
        Me.ToolTip1.SetToolTip(Me.ButtonOpen, "最後に書き出ししたCSVファイルをExcel等で開く。")
        Me.ButtonOpen.UseVisualStyleBackColor = True
        '
        'ButtonWrite
        '
        Me.ButtonWrite.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonWrite.Location = New System.Drawing.Point(3, 165)
        Me.ButtonWrite.Name = "ButtonWrite"
        Me.ButtonWrite.Size = New System.Drawing.Size(66, 22)
        Me.ButtonWrite.TabIndex = 3
        Me.ButtonWrite.Text = "データ保存"
        Me.ToolTip1.SetToolTip(Me.ButtonWrite, "上記ライン数分を、CSVファイルとして書き出す。")
        Me.ButtonWrite.UseVisualStyleBackColor = True
        '
        'ImageText
        '
        Me.ImageText.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.SetColumnSpan(Me.ImageText, 5)
        Me.ImageText.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ImageText.Location = New System.Drawing.Point(3, 3)
        Me.ImageText.Multiline = True
        Me.ImageText.Name = "ImageText"
        Me.TableLayoutPanel1.SetRowSpan(Me.ImageText, 2)
        Me.ImageText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ImageText.Size = New System.Drawing.Size(579, 128)
        Me.ImageText.TabIndex = 1
        '
        'ButtonCls
        '
        Me.ButtonCls.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonCls.Location = New System.Drawing.Point(75, 137)
        Me.ButtonCls.Name = "ButtonCls"
        Me.ButtonCls.Size = New System.Drawing.Size(51, 22)
        Me.ButtonCls.TabIndex = 2
        Me.ButtonCls.Text = "クリア"
        Me.ToolTip1.SetToolTip(Me.ButtonCls, "未保存の受信データをクリアする。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "クリアせず次の受信を行うと、保存するとき、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "前回のデータと一緒に出力されるので注意してください。")
        Me.ButtonCls.UseVisualStyleBackColor = True
        '
        'TextBoxFilename
        '
        Me.TextBoxFilename.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxFilename.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel1.SetColumnSpan(Me.TextBoxFilename, 3)
        Me.TextBoxFilename.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxFilename.Location = New System.Drawing.Point(75, 165)
        Me.TextBoxFilename.Name = "TextBoxFilename"
        Me.TextBoxFilename.ReadOnly = True
        Me.TextBoxFilename.Size = New System.Drawing.Size(447, 19)
        Me.TextBoxFilename.TabIndex = 5
        '
        'CheckBoxACK
        '
        Me.CheckBoxACK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxACK.AutoSize = True
        Me.CheckBoxACK.Checked = True
        Me.CheckBoxACK.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxACK.Location = New System.Drawing.Point(471, 137)
        Me.CheckBoxACK.Name = "CheckBoxACK"
        Me.CheckBoxACK.Size = New System.Drawing.Size(47, 22)
        Me.CheckBoxACK.TabIndex = 6
        Me.CheckBoxACK.Text = "ACK"
        Me.CheckBoxACK.UseVisualStyleBackColor = True
        Me.CheckBoxACK.Visible = False
        '
        'CheckBoxDisp
        '
        Me.CheckBoxDisp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxDisp.AutoSize = True
        Me.CheckBoxDisp.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBoxDisp.Location = New System.Drawing.Point(531, 137)
        Me.CheckBoxDisp.Name = "CheckBoxDisp"
        Me.CheckBoxDisp.Size = New System.Drawing.Size(48, 22)
        Me.CheckBoxDisp.TabIndex = 7
        Me.CheckBoxDisp.Text = "表示"
        Me.ToolTip1.SetToolTip(Me.CheckBoxDisp, "受信データの確認用表示をON/OFFする。")
        Me.CheckBoxDisp.UseVisualStyleBackColor = True
        '
        'TextBoxRcvLine
        '
        Me.TextBoxRcvLine.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxRcvLine.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxRcvLine.Location = New System.Drawing.Point(3, 137)
        Me.TextBoxRcvLine.Name = "TextBoxRcvLine"
        Me.TextBoxRcvLine.ReadOnly = True
        Me.TextBoxRcvLine.Size = New System.Drawing.Size(66, 26)
        Me.TextBoxRcvLine.TabIndex = 8
        Me.TextBoxRcvLine.Text = "123"
        Me.TextBoxRcvLine.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBoxRcvLine, "受信したライン数")
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(585, 262)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.MsgText)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "YL100Ex データ受信"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ファイルToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents 設定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 再接続ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 終了xToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusLabelCts As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusLabelDsr As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents MsgText As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ImageText As System.Windows.Forms.TextBox
    Friend WithEvents ButtonCls As System.Windows.Forms.Button
    Friend WithEvents ButtonWrite As System.Windows.Forms.Button
    Friend WithEvents ButtonOpen As System.Windows.Forms.Button
    Friend WithEvents TextBoxFilename As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents CheckBoxACK As System.Windows.Forms.CheckBox
    Friend WithEvents バージョンToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckBoxDisp As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxRcvLine As System.Windows.Forms.TextBox

End Class
