<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
    Friend WithEvents LabelStatus As System.Windows.Forms.Label

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.LabelStatus = New System.Windows.Forms.Label()
        Me.Button_About = New System.Windows.Forms.Button()
        Me.Button_Exit = New System.Windows.Forms.Button()
        Me.RadioButton_GB = New System.Windows.Forms.RadioButton()
        Me.RadioButton_RG = New System.Windows.Forms.RadioButton()
        Me.RadioButton_RB = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'LabelStatus
        '
        Me.LabelStatus.AllowDrop = True
        Me.LabelStatus.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelStatus.AutoSize = True
        Me.LabelStatus.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelStatus.Location = New System.Drawing.Point(63, 65)
        Me.LabelStatus.Name = "LabelStatus"
        Me.LabelStatus.Size = New System.Drawing.Size(145, 12)
        Me.LabelStatus.TabIndex = 6
        Me.LabelStatus.Text = "ここに画像ファイルをドロップ"
        '
        'Button_About
        '
        Me.Button_About.Location = New System.Drawing.Point(163, 234)
        Me.Button_About.Name = "Button_About"
        Me.Button_About.Size = New System.Drawing.Size(106, 23)
        Me.Button_About.TabIndex = 10
        Me.Button_About.Text = "バージョン情報(&A)"
        Me.Button_About.UseVisualStyleBackColor = True
        '
        'Button_Exit
        '
        Me.Button_Exit.Location = New System.Drawing.Point(82, 234)
        Me.Button_Exit.Name = "Button_Exit"
        Me.Button_Exit.Size = New System.Drawing.Size(75, 23)
        Me.Button_Exit.TabIndex = 9
        Me.Button_Exit.Text = "終了(&X)"
        Me.Button_Exit.UseVisualStyleBackColor = True
        '
        'RadioButton_GB
        '
        Me.RadioButton_GB.AutoSize = True
        Me.RadioButton_GB.Location = New System.Drawing.Point(9, 190)
        Me.RadioButton_GB.Name = "RadioButton_GB"
        Me.RadioButton_GB.Size = New System.Drawing.Size(164, 16)
        Me.RadioButton_GB.TabIndex = 8
        Me.RadioButton_GB.Text = "G要素とB要素を入れ替え(&B)"
        Me.RadioButton_GB.UseVisualStyleBackColor = True
        '
        'RadioButton_RG
        '
        Me.RadioButton_RG.AutoSize = True
        Me.RadioButton_RG.Location = New System.Drawing.Point(9, 168)
        Me.RadioButton_RG.Name = "RadioButton_RG"
        Me.RadioButton_RG.Size = New System.Drawing.Size(164, 16)
        Me.RadioButton_RG.TabIndex = 7
        Me.RadioButton_RG.Text = "R要素とG要素を入れ替え(&G)"
        Me.RadioButton_RG.UseVisualStyleBackColor = True
        '
        'RadioButton_RB
        '
        Me.RadioButton_RB.AutoSize = True
        Me.RadioButton_RB.Checked = True
        Me.RadioButton_RB.Location = New System.Drawing.Point(9, 146)
        Me.RadioButton_RB.Name = "RadioButton_RB"
        Me.RadioButton_RB.Size = New System.Drawing.Size(164, 16)
        Me.RadioButton_RB.TabIndex = 5
        Me.RadioButton_RB.TabStop = True
        Me.RadioButton_RB.Text = "R要素とB要素を入れ替え(&R)"
        Me.RadioButton_RB.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(276, 267)
        Me.Controls.Add(Me.LabelStatus)
        Me.Controls.Add(Me.Button_About)
        Me.Controls.Add(Me.Button_Exit)
        Me.Controls.Add(Me.RadioButton_GB)
        Me.Controls.Add(Me.RadioButton_RG)
        Me.Controls.Add(Me.RadioButton_RB)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "画像のRGB入れ替え"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button_About As System.Windows.Forms.Button
    Friend WithEvents Button_Exit As System.Windows.Forms.Button
    Friend WithEvents RadioButton_GB As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_RG As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_RB As System.Windows.Forms.RadioButton

End Class
