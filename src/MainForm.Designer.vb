<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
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
        Me.RSetupButton = New System.Windows.Forms.Button
        Me.ShinySetupButton = New System.Windows.Forms.Button
        Me.RunButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'RSetupButton
        '
        Me.RSetupButton.Location = New System.Drawing.Point(12, 12)
        Me.RSetupButton.Name = "RSetupButton"
        Me.RSetupButton.Size = New System.Drawing.Size(130, 30)
        Me.RSetupButton.TabIndex = 0
        Me.RSetupButton.Text = "R Setup"
        Me.RSetupButton.UseVisualStyleBackColor = True
        '
        'ShinySetupButton
        '
        Me.ShinySetupButton.Location = New System.Drawing.Point(142, 12)
        Me.ShinySetupButton.Name = "ShinySetupButton"
        Me.ShinySetupButton.Size = New System.Drawing.Size(130, 30)
        Me.ShinySetupButton.TabIndex = 1
        Me.ShinySetupButton.Text = "Shiny Setup"
        Me.ShinySetupButton.UseVisualStyleBackColor = True
        '
        'RunButton
        '
        Me.RunButton.Location = New System.Drawing.Point(142, 48)
        Me.RunButton.Name = "RunButton"
        Me.RunButton.Size = New System.Drawing.Size(130, 30)
        Me.RunButton.TabIndex = 2
        Me.RunButton.Text = "Run"
        Me.RunButton.UseVisualStyleBackColor = True
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 90)
        Me.Controls.Add(Me.RunButton)
        Me.Controls.Add(Me.ShinySetupButton)
        Me.Controls.Add(Me.RSetupButton)
        Me.Name = "MainForm"
        Me.Text = "OpenShiny"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RSetupButton As System.Windows.Forms.Button
    Friend WithEvents ShinySetupButton As System.Windows.Forms.Button
    Friend WithEvents RunButton As System.Windows.Forms.Button
End Class
