<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RConfigForm
    Inherits System.Windows.Forms.Form

    'Form は Dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RConfigForm))
        Me.RPathLabel = New System.Windows.Forms.Label
        Me.RPathButton = New System.Windows.Forms.Button
        Me.RPathOpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.RPathStoreButton = New System.Windows.Forms.Button
        Me.RPathAutoCheckBox = New System.Windows.Forms.CheckBox
        Me.RPathTextBox = New System.Windows.Forms.TextBox
        Me.RPathCloseButton = New System.Windows.Forms.Button
        Me.RPathInfoTextBox = New System.Windows.Forms.RichTextBox
        Me.SuspendLayout()
        '
        'RPathLabel
        '
        Me.RPathLabel.AutoSize = True
        Me.RPathLabel.Location = New System.Drawing.Point(12, 9)
        Me.RPathLabel.Name = "RPathLabel"
        Me.RPathLabel.Size = New System.Drawing.Size(60, 12)
        Me.RPathLabel.TabIndex = 2
        Me.RPathLabel.Text = "R.exe Path"
        '
        'RPathButton
        '
        Me.RPathButton.Location = New System.Drawing.Point(197, 49)
        Me.RPathButton.Name = "RPathButton"
        Me.RPathButton.Size = New System.Drawing.Size(75, 23)
        Me.RPathButton.TabIndex = 4
        Me.RPathButton.Text = "Setup"
        Me.RPathButton.UseVisualStyleBackColor = True
        '
        'RPathOpenFileDialog
        '
        Me.RPathOpenFileDialog.FileName = "R.exe"
        Me.RPathOpenFileDialog.Title = "Select R.exe"
        '
        'RPathStoreButton
        '
        Me.RPathStoreButton.Location = New System.Drawing.Point(142, 184)
        Me.RPathStoreButton.Name = "RPathStoreButton"
        Me.RPathStoreButton.Size = New System.Drawing.Size(130, 30)
        Me.RPathStoreButton.TabIndex = 7
        Me.RPathStoreButton.Text = "Store R path settings"
        Me.RPathStoreButton.UseVisualStyleBackColor = True
        '
        'RPathAutoCheckBox
        '
        Me.RPathAutoCheckBox.AutoSize = True
        Me.RPathAutoCheckBox.Checked = My.MySettings.Default.isAutoRPath
        Me.RPathAutoCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.RPathAutoCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "isAutoRPath", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.RPathAutoCheckBox.Location = New System.Drawing.Point(94, 78)
        Me.RPathAutoCheckBox.Name = "RPathAutoCheckBox"
        Me.RPathAutoCheckBox.Size = New System.Drawing.Size(178, 16)
        Me.RPathAutoCheckBox.TabIndex = 5
        Me.RPathAutoCheckBox.Text = "Find the newest automatically"
        Me.RPathAutoCheckBox.UseVisualStyleBackColor = True
        '
        'RPathTextBox
        '
        Me.RPathTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RPathTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.RPathTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "RPath", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.RPathTextBox.Location = New System.Drawing.Point(12, 24)
        Me.RPathTextBox.Name = "RPathTextBox"
        Me.RPathTextBox.ReadOnly = True
        Me.RPathTextBox.Size = New System.Drawing.Size(260, 19)
        Me.RPathTextBox.TabIndex = 3
        Me.RPathTextBox.Text = My.MySettings.Default.RPath
        '
        'RPathCloseButton
        '
        Me.RPathCloseButton.Location = New System.Drawing.Point(142, 220)
        Me.RPathCloseButton.Name = "RPathCloseButton"
        Me.RPathCloseButton.Size = New System.Drawing.Size(130, 30)
        Me.RPathCloseButton.TabIndex = 8
        Me.RPathCloseButton.Text = "OK"
        Me.RPathCloseButton.UseVisualStyleBackColor = True
        '
        'RPathInfoTextBox
        '
        Me.RPathInfoTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RPathInfoTextBox.Location = New System.Drawing.Point(14, 100)
        Me.RPathInfoTextBox.Name = "RPathInfoTextBox"
        Me.RPathInfoTextBox.ReadOnly = True
        Me.RPathInfoTextBox.Size = New System.Drawing.Size(258, 78)
        Me.RPathInfoTextBox.TabIndex = 9
        Me.RPathInfoTextBox.Text = ""
        '
        'RConfigForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 262)
        Me.Controls.Add(Me.RPathInfoTextBox)
        Me.Controls.Add(Me.RPathCloseButton)
        Me.Controls.Add(Me.RPathStoreButton)
        Me.Controls.Add(Me.RPathAutoCheckBox)
        Me.Controls.Add(Me.RPathButton)
        Me.Controls.Add(Me.RPathTextBox)
        Me.Controls.Add(Me.RPathLabel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(300, 300)
        Me.MinimumSize = New System.Drawing.Size(300, 300)
        Me.Name = "RConfigForm"
        Me.Text = "R Setup"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RPathLabel As System.Windows.Forms.Label
    Friend WithEvents RPathTextBox As System.Windows.Forms.TextBox
    Friend WithEvents RPathButton As System.Windows.Forms.Button
    Friend WithEvents RPathOpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents RPathAutoCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents RPathStoreButton As System.Windows.Forms.Button
    Friend WithEvents RPathCloseButton As System.Windows.Forms.Button
    Friend WithEvents RPathInfoTextBox As System.Windows.Forms.RichTextBox
End Class
