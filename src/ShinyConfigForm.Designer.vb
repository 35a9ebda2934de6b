<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ShinyConfigForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ShinyConfigForm))
        Me.ShinyCloseButton = New System.Windows.Forms.Button
        Me.ShinyStoreButton = New System.Windows.Forms.Button
        Me.AppDirLabel = New System.Windows.Forms.Label
        Me.PortLabel = New System.Windows.Forms.Label
        Me.PortNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.AppDirComboBox = New System.Windows.Forms.ComboBox
        Me.LaunchBrowserLabel = New System.Windows.Forms.Label
        Me.LaunchBrowserComboBox = New System.Windows.Forms.ComboBox
        CType(Me.PortNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ShinyCloseButton
        '
        Me.ShinyCloseButton.Location = New System.Drawing.Point(142, 220)
        Me.ShinyCloseButton.Name = "ShinyCloseButton"
        Me.ShinyCloseButton.Size = New System.Drawing.Size(130, 30)
        Me.ShinyCloseButton.TabIndex = 10
        Me.ShinyCloseButton.Text = "OK"
        Me.ShinyCloseButton.UseVisualStyleBackColor = True
        '
        'ShinyStoreButton
        '
        Me.ShinyStoreButton.Location = New System.Drawing.Point(142, 184)
        Me.ShinyStoreButton.Name = "ShinyStoreButton"
        Me.ShinyStoreButton.Size = New System.Drawing.Size(130, 30)
        Me.ShinyStoreButton.TabIndex = 9
        Me.ShinyStoreButton.Text = "Store Shiny settings"
        Me.ShinyStoreButton.UseVisualStyleBackColor = True
        '
        'AppDirLabel
        '
        Me.AppDirLabel.AutoSize = True
        Me.AppDirLabel.Location = New System.Drawing.Point(12, 9)
        Me.AppDirLabel.Name = "AppDirLabel"
        Me.AppDirLabel.Size = New System.Drawing.Size(159, 12)
        Me.AppDirLabel.TabIndex = 11
        Me.AppDirLabel.Text = "Application Directory(relative)"
        '
        'PortLabel
        '
        Me.PortLabel.AutoSize = True
        Me.PortLabel.Location = New System.Drawing.Point(12, 47)
        Me.PortLabel.Name = "PortLabel"
        Me.PortLabel.Size = New System.Drawing.Size(99, 12)
        Me.PortLabel.TabIndex = 13
        Me.PortLabel.Text = "Port(default: 8100)"
        '
        'PortNumericUpDown
        '
        Me.PortNumericUpDown.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "Port", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.PortNumericUpDown.Location = New System.Drawing.Point(14, 62)
        Me.PortNumericUpDown.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.PortNumericUpDown.Name = "PortNumericUpDown"
        Me.PortNumericUpDown.Size = New System.Drawing.Size(258, 19)
        Me.PortNumericUpDown.TabIndex = 14
        Me.PortNumericUpDown.Value = My.MySettings.Default.Port
        '
        'AppDirComboBox
        '
        Me.AppDirComboBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "AppDir", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.AppDirComboBox.FormattingEnabled = True
        Me.AppDirComboBox.Location = New System.Drawing.Point(14, 24)
        Me.AppDirComboBox.Name = "AppDirComboBox"
        Me.AppDirComboBox.Size = New System.Drawing.Size(258, 20)
        Me.AppDirComboBox.TabIndex = 15
        Me.AppDirComboBox.Text = My.MySettings.Default.AppDir
        '
        'LaunchBrowserLabel
        '
        Me.LaunchBrowserLabel.AutoSize = True
        Me.LaunchBrowserLabel.Location = New System.Drawing.Point(12, 84)
        Me.LaunchBrowserLabel.Name = "LaunchBrowserLabel"
        Me.LaunchBrowserLabel.Size = New System.Drawing.Size(263, 12)
        Me.LaunchBrowserLabel.TabIndex = 16
        Me.LaunchBrowserLabel.Text = "Launch Browser Automatically(recommended true)"
        '
        'LaunchBrowserComboBox
        '
        Me.LaunchBrowserComboBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "LaunchBrowser", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.LaunchBrowserComboBox.FormattingEnabled = True
        Me.LaunchBrowserComboBox.Location = New System.Drawing.Point(14, 99)
        Me.LaunchBrowserComboBox.Name = "LaunchBrowserComboBox"
        Me.LaunchBrowserComboBox.Size = New System.Drawing.Size(258, 20)
        Me.LaunchBrowserComboBox.TabIndex = 17
        Me.LaunchBrowserComboBox.Text = My.MySettings.Default.LaunchBrowser
        '
        'ShinyConfigForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 262)
        Me.Controls.Add(Me.LaunchBrowserComboBox)
        Me.Controls.Add(Me.LaunchBrowserLabel)
        Me.Controls.Add(Me.AppDirComboBox)
        Me.Controls.Add(Me.PortNumericUpDown)
        Me.Controls.Add(Me.PortLabel)
        Me.Controls.Add(Me.AppDirLabel)
        Me.Controls.Add(Me.ShinyCloseButton)
        Me.Controls.Add(Me.ShinyStoreButton)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(300, 300)
        Me.MinimumSize = New System.Drawing.Size(300, 300)
        Me.Name = "ShinyConfigForm"
        Me.Text = "Shiny Setup"
        CType(Me.PortNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ShinyCloseButton As System.Windows.Forms.Button
    Friend WithEvents ShinyStoreButton As System.Windows.Forms.Button
    Friend WithEvents AppDirLabel As System.Windows.Forms.Label
    Friend WithEvents PortLabel As System.Windows.Forms.Label
    Friend WithEvents PortNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents AppDirComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents LaunchBrowserLabel As System.Windows.Forms.Label
    Friend WithEvents LaunchBrowserComboBox As System.Windows.Forms.ComboBox
End Class
