<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog1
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dialog1))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.PortNameCombo = New System.Windows.Forms.ComboBox()
        Me.BaudRateCombo = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.DataLen7bit = New System.Windows.Forms.RadioButton()
        Me.DataLen8bit = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ParityNone = New System.Windows.Forms.RadioButton()
        Me.ParityEven = New System.Windows.Forms.RadioButton()
        Me.ParityOdd = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.StopBit1 = New System.Windows.Forms.RadioButton()
        Me.StopBit2 = New System.Windows.Forms.RadioButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.FlowCtrlRts = New System.Windows.Forms.RadioButton()
        Me.FlowCtrlNone = New System.Windows.Forms.RadioButton()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.RtsEnableTrue = New System.Windows.Forms.RadioButton()
        Me.RtsEnableFalse = New System.Windows.Forms.RadioButton()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.DtrEnableTrue = New System.Windows.Forms.RadioButton()
        Me.DtrEnableFalse = New System.Windows.Forms.RadioButton()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.SpaceDsp = New System.Windows.Forms.CheckBox()
        Me.CodeDsp = New System.Windows.Forms.CheckBox()
        Me.AllCodeDsp = New System.Windows.Forms.CheckBox()
        Me.IntervalTextBox = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.ButtonFolder = New System.Windows.Forms.Button()
        Me.TextBoxOutputFolder = New System.Windows.Forms.TextBox()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(494, 130)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 27)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 21)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "キャンセル"
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 21)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'PortNameCombo
        '
        Me.PortNameCombo.FormattingEnabled = True
        Me.PortNameCombo.Location = New System.Drawing.Point(75, 12)
        Me.PortNameCombo.Name = "PortNameCombo"
        Me.PortNameCombo.Size = New System.Drawing.Size(68, 20)
        Me.PortNameCombo.TabIndex = 1
        '
        'BaudRateCombo
        '
        Me.BaudRateCombo.FormattingEnabled = True
        Me.BaudRateCombo.Items.AddRange(New Object() {"2400", "4800", "9600", "14400", "19200", "38400", "57600", "115200"})
        Me.BaudRateCombo.Location = New System.Drawing.Point(75, 43)
        Me.BaudRateCombo.Name = "BaudRateCombo"
        Me.BaudRateCombo.Size = New System.Drawing.Size(68, 20)
        Me.BaudRateCombo.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 12)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "通信ポート"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "通信速度"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.DataLen7bit)
        Me.GroupBox1.Controls.Add(Me.DataLen8bit)
        Me.GroupBox1.Location = New System.Drawing.Point(149, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(140, 51)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "データ長さ"
        '
        'DataLen7bit
        '
        Me.DataLen7bit.AutoSize = True
        Me.DataLen7bit.Location = New System.Drawing.Point(69, 16)
        Me.DataLen7bit.Name = "DataLen7bit"
        Me.DataLen7bit.Size = New System.Drawing.Size(46, 16)
        Me.DataLen7bit.TabIndex = 1
        Me.DataLen7bit.Text = "7 bit"
        Me.DataLen7bit.UseVisualStyleBackColor = True
        '
        'DataLen8bit
        '
        Me.DataLen8bit.AutoSize = True
        Me.DataLen8bit.Checked = True
        Me.DataLen8bit.Location = New System.Drawing.Point(6, 16)
        Me.DataLen8bit.Name = "DataLen8bit"
        Me.DataLen8bit.Size = New System.Drawing.Size(46, 16)
        Me.DataLen8bit.TabIndex = 0
        Me.DataLen8bit.TabStop = True
        Me.DataLen8bit.Text = "8 bit"
        Me.DataLen8bit.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ParityNone)
        Me.GroupBox2.Controls.Add(Me.ParityEven)
        Me.GroupBox2.Controls.Add(Me.ParityOdd)
        Me.GroupBox2.Location = New System.Drawing.Point(295, 11)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(140, 52)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "パリティ"
        '
        'ParityNone
        '
        Me.ParityNone.AutoSize = True
        Me.ParityNone.Checked = True
        Me.ParityNone.Location = New System.Drawing.Point(12, 30)
        Me.ParityNone.Name = "ParityNone"
        Me.ParityNone.Size = New System.Drawing.Size(49, 16)
        Me.ParityNone.TabIndex = 2
        Me.ParityNone.TabStop = True
        Me.ParityNone.Text = "None"
        Me.ParityNone.UseVisualStyleBackColor = True
        '
        'ParityEven
        '
        Me.ParityEven.AutoSize = True
        Me.ParityEven.Location = New System.Drawing.Point(72, 31)
        Me.ParityEven.Name = "ParityEven"
        Me.ParityEven.Size = New System.Drawing.Size(48, 16)
        Me.ParityEven.TabIndex = 1
        Me.ParityEven.Text = "Even"
        Me.ParityEven.UseVisualStyleBackColor = True
        '
        'ParityOdd
        '
        Me.ParityOdd.AutoSize = True
        Me.ParityOdd.Location = New System.Drawing.Point(72, 9)
        Me.ParityOdd.Name = "ParityOdd"
        Me.ParityOdd.Size = New System.Drawing.Size(43, 16)
        Me.ParityOdd.TabIndex = 0
        Me.ParityOdd.Text = "Odd"
        Me.ParityOdd.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.StopBit1)
        Me.GroupBox3.Controls.Add(Me.StopBit2)
        Me.GroupBox3.Location = New System.Drawing.Point(441, 11)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(140, 52)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "ストップビット"
        '
        'StopBit1
        '
        Me.StopBit1.AutoSize = True
        Me.StopBit1.Location = New System.Drawing.Point(68, 18)
        Me.StopBit1.Name = "StopBit1"
        Me.StopBit1.Size = New System.Drawing.Size(46, 16)
        Me.StopBit1.TabIndex = 1
        Me.StopBit1.Text = "1 bit"
        Me.StopBit1.UseVisualStyleBackColor = True
        '
        'StopBit2
        '
        Me.StopBit2.AutoSize = True
        Me.StopBit2.Checked = True
        Me.StopBit2.Location = New System.Drawing.Point(6, 18)
        Me.StopBit2.Name = "StopBit2"
        Me.StopBit2.Size = New System.Drawing.Size(46, 16)
        Me.StopBit2.TabIndex = 0
        Me.StopBit2.TabStop = True
        Me.StopBit2.Text = "2 bit"
        Me.StopBit2.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.FlowCtrlRts)
        Me.GroupBox4.Controls.Add(Me.FlowCtrlNone)
        Me.GroupBox4.Location = New System.Drawing.Point(14, 175)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(140, 36)
        Me.GroupBox4.TabIndex = 8
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "フロー制御"
        '
        'FlowCtrlRts
        '
        Me.FlowCtrlRts.AutoSize = True
        Me.FlowCtrlRts.Checked = True
        Me.FlowCtrlRts.Location = New System.Drawing.Point(12, 14)
        Me.FlowCtrlRts.Name = "FlowCtrlRts"
        Me.FlowCtrlRts.Size = New System.Drawing.Size(45, 16)
        Me.FlowCtrlRts.TabIndex = 1
        Me.FlowCtrlRts.TabStop = True
        Me.FlowCtrlRts.Text = "RTS"
        Me.FlowCtrlRts.UseVisualStyleBackColor = True
        '
        'FlowCtrlNone
        '
        Me.FlowCtrlNone.AutoSize = True
        Me.FlowCtrlNone.Location = New System.Drawing.Point(72, 14)
        Me.FlowCtrlNone.Name = "FlowCtrlNone"
        Me.FlowCtrlNone.Size = New System.Drawing.Size(44, 16)
        Me.FlowCtrlNone.TabIndex = 0
        Me.FlowCtrlNone.Text = "無し"
        Me.FlowCtrlNone.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.RtsEnableTrue)
        Me.GroupBox5.Controls.Add(Me.RtsEnableFalse)
        Me.GroupBox5.Location = New System.Drawing.Point(14, 265)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(140, 36)
        Me.GroupBox5.TabIndex = 9
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "RTS Enable"
        '
        'RtsEnableTrue
        '
        Me.RtsEnableTrue.AutoSize = True
        Me.RtsEnableTrue.Location = New System.Drawing.Point(12, 14)
        Me.RtsEnableTrue.Name = "RtsEnableTrue"
        Me.RtsEnableTrue.Size = New System.Drawing.Size(46, 16)
        Me.RtsEnableTrue.TabIndex = 1
        Me.RtsEnableTrue.TabStop = True
        Me.RtsEnableTrue.Text = "True"
        Me.RtsEnableTrue.UseVisualStyleBackColor = True
        '
        'RtsEnableFalse
        '
        Me.RtsEnableFalse.AutoSize = True
        Me.RtsEnableFalse.Location = New System.Drawing.Point(72, 14)
        Me.RtsEnableFalse.Name = "RtsEnableFalse"
        Me.RtsEnableFalse.Size = New System.Drawing.Size(51, 16)
        Me.RtsEnableFalse.TabIndex = 0
        Me.RtsEnableFalse.TabStop = True
        Me.RtsEnableFalse.Text = "False"
        Me.RtsEnableFalse.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.DtrEnableTrue)
        Me.GroupBox6.Controls.Add(Me.DtrEnableFalse)
        Me.GroupBox6.Location = New System.Drawing.Point(14, 217)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(140, 36)
        Me.GroupBox6.TabIndex = 10
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "DTR Enable"
        '
        'DtrEnableTrue
        '
        Me.DtrEnableTrue.AutoSize = True
        Me.DtrEnableTrue.Location = New System.Drawing.Point(12, 14)
        Me.DtrEnableTrue.Name = "DtrEnableTrue"
        Me.DtrEnableTrue.Size = New System.Drawing.Size(46, 16)
        Me.DtrEnableTrue.TabIndex = 1
        Me.DtrEnableTrue.TabStop = True
        Me.DtrEnableTrue.Text = "True"
        Me.DtrEnableTrue.UseVisualStyleBackColor = True
        '
        'DtrEnableFalse
        '
        Me.DtrEnableFalse.AutoSize = True
        Me.DtrEnableFalse.Location = New System.Drawing.Point(72, 14)
        Me.DtrEnableFalse.Name = "DtrEnableFalse"
        Me.DtrEnableFalse.Size = New System.Drawing.Size(51, 16)
        Me.DtrEnableFalse.TabIndex = 0
        Me.DtrEnableFalse.TabStop = True
        Me.DtrEnableFalse.Text = "False"
        Me.DtrEnableFalse.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.SpaceDsp)
        Me.GroupBox7.Controls.Add(Me.CodeDsp)
        Me.GroupBox7.Controls.Add(Me.AllCodeDsp)
        Me.GroupBox7.Controls.Add(Me.IntervalTextBox)
        Me.GroupBox7.Controls.Add(Me.Label3)
        Me.GroupBox7.Location = New System.Drawing.Point(161, 182)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(165, 107)
        Me.GroupBox7.TabIndex = 11
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "表示"
        '
        'SpaceDsp
        '
        Me.SpaceDsp.AutoSize = True
        Me.SpaceDsp.Location = New System.Drawing.Point(11, 60)
        Me.SpaceDsp.Name = "SpaceDsp"
        Me.SpaceDsp.Size = New System.Drawing.Size(151, 16)
        Me.SpaceDsp.TabIndex = 4
        Me.SpaceDsp.Text = "空白を<20>か<SP>で表示"
        Me.SpaceDsp.UseVisualStyleBackColor = True
        '
        'CodeDsp
        '
        Me.CodeDsp.AutoSize = True
        Me.CodeDsp.Location = New System.Drawing.Point(11, 39)
        Me.CodeDsp.Name = "CodeDsp"
        Me.CodeDsp.Size = New System.Drawing.Size(128, 16)
        Me.CodeDsp.TabIndex = 3
        Me.CodeDsp.Text = "制御ｺｰﾄﾞを数値表示"
        Me.CodeDsp.UseVisualStyleBackColor = True
        '
        'AllCodeDsp
        '
        Me.AllCodeDsp.AutoSize = True
        Me.AllCodeDsp.Location = New System.Drawing.Point(11, 17)
        Me.AllCodeDsp.Name = "AllCodeDsp"
        Me.AllCodeDsp.Size = New System.Drawing.Size(133, 16)
        Me.AllCodeDsp.TabIndex = 2
        Me.AllCodeDsp.Text = "すべてｷｬﾗｸﾀｺｰﾄﾞ表示"
        Me.AllCodeDsp.UseVisualStyleBackColor = True
        '
        'IntervalTextBox
        '
        Me.IntervalTextBox.Location = New System.Drawing.Point(113, 82)
        Me.IntervalTextBox.Name = "IntervalTextBox"
        Me.IntervalTextBox.Size = New System.Drawing.Size(46, 19)
        Me.IntervalTextBox.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 86)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 12)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "表示更新間隔(ms)"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.ButtonFolder)
        Me.GroupBox8.Controls.Add(Me.TextBoxOutputFolder)
        Me.GroupBox8.Location = New System.Drawing.Point(14, 69)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(633, 44)
        Me.GroupBox8.TabIndex = 12
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "CSVファイル保存フォルダ"
        '
        'ButtonFolder
        '
        Me.ButtonFolder.Location = New System.Drawing.Point(580, 14)
        Me.ButtonFolder.Name = "ButtonFolder"
        Me.ButtonFolder.Size = New System.Drawing.Size(47, 23)
        Me.ButtonFolder.TabIndex = 1
        Me.ButtonFolder.Text = "参照"
        Me.ButtonFolder.UseVisualStyleBackColor = True
        '
        'TextBoxOutputFolder
        '
        Me.TextBoxOutputFolder.Location = New System.Drawing.Point(6, 18)
        Me.TextBoxOutputFolder.Name = "TextBoxOutputFolder"
        Me.TextBoxOutputFolder.Size = New System.Drawing.Size(568, 19)
        Me.TextBoxOutputFolder.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.TextBoxOutputFolder, "ファイル または フォルダ を、ここへドラッグ＆ドロップするこでも入力出来ます")
        '
        'Dialog1
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(652, 169)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BaudRateCombo)
        Me.Controls.Add(Me.PortNameCombo)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "設定"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents PortNameCombo As System.Windows.Forms.ComboBox
    Friend WithEvents BaudRateCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DataLen8bit As System.Windows.Forms.RadioButton
    Friend WithEvents DataLen7bit As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ParityNone As System.Windows.Forms.RadioButton
    Friend WithEvents ParityEven As System.Windows.Forms.RadioButton
    Friend WithEvents ParityOdd As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents StopBit1 As System.Windows.Forms.RadioButton
    Friend WithEvents StopBit2 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents FlowCtrlRts As System.Windows.Forms.RadioButton
    Friend WithEvents FlowCtrlNone As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents RtsEnableTrue As System.Windows.Forms.RadioButton
    Friend WithEvents RtsEnableFalse As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents DtrEnableTrue As System.Windows.Forms.RadioButton
    Friend WithEvents DtrEnableFalse As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents AllCodeDsp As System.Windows.Forms.CheckBox
    Friend WithEvents IntervalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CodeDsp As System.Windows.Forms.CheckBox
    Friend WithEvents SpaceDsp As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxOutputFolder As System.Windows.Forms.TextBox
    Friend WithEvents ButtonFolder As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
