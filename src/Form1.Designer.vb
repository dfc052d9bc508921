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

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Bt01 = New System.Windows.Forms.Button()
        Me.Cb01 = New System.Windows.Forms.ComboBox()
        Me.Bt10 = New System.Windows.Forms.Button()
        Me.Bt11 = New System.Windows.Forms.Button()
        Me.Bt20 = New System.Windows.Forms.Button()
        Me.Bt21 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog()
        Me.Cb02 = New System.Windows.Forms.ComboBox()
        Me.TB20 = New System.Windows.Forms.TextBox()
        Me.TB21 = New System.Windows.Forms.TextBox()
        Me.TB11 = New System.Windows.Forms.TextBox()
        Me.TB10 = New System.Windows.Forms.TextBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'Bt01
        '
        Me.Bt01.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Bt01.Location = New System.Drawing.Point(496, 383)
        Me.Bt01.Name = "Bt01"
        Me.Bt01.Size = New System.Drawing.Size(129, 42)
        Me.Bt01.TabIndex = 0
        Me.Bt01.Text = "変換実行"
        Me.Bt01.UseVisualStyleBackColor = True
        '
        'Cb01
        '
        Me.Cb01.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cb01.FormattingEnabled = True
        Me.Cb01.Location = New System.Drawing.Point(125, 14)
        Me.Cb01.Name = "Cb01"
        Me.Cb01.Size = New System.Drawing.Size(365, 27)
        Me.Cb01.TabIndex = 6
        '
        'Bt10
        '
        Me.Bt10.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Bt10.Location = New System.Drawing.Point(496, 14)
        Me.Bt10.Name = "Bt10"
        Me.Bt10.Size = New System.Drawing.Size(129, 27)
        Me.Bt10.TabIndex = 7
        Me.Bt10.Text = "パターン保存"
        Me.Bt10.UseVisualStyleBackColor = True
        '
        'Bt11
        '
        Me.Bt11.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Bt11.Location = New System.Drawing.Point(404, 113)
        Me.Bt11.Name = "Bt11"
        Me.Bt11.Size = New System.Drawing.Size(98, 27)
        Me.Bt11.TabIndex = 8
        Me.Bt11.Text = "ヘッダー参照"
        Me.Bt11.UseVisualStyleBackColor = True
        '
        'Bt20
        '
        Me.Bt20.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Bt20.Location = New System.Drawing.Point(587, 298)
        Me.Bt20.Name = "Bt20"
        Me.Bt20.Size = New System.Drawing.Size(36, 27)
        Me.Bt20.TabIndex = 9
        Me.Bt20.Text = "..."
        Me.Bt20.UseVisualStyleBackColor = True
        '
        'Bt21
        '
        Me.Bt21.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Bt21.Location = New System.Drawing.Point(587, 335)
        Me.Bt21.Name = "Bt21"
        Me.Bt21.Size = New System.Drawing.Size(36, 27)
        Me.Bt21.TabIndex = 10
        Me.Bt21.Text = "..."
        Me.Bt21.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Meiryo UI", 11.25!)
        Me.Label1.Location = New System.Drawing.Point(12, 117)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(107, 19)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "対象フィールド："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Meiryo UI", 11.25!)
        Me.Label2.Location = New System.Drawing.Point(37, 150)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 19)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "キーワード："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Meiryo UI", 11.25!)
        Me.Label3.Location = New System.Drawing.Point(23, 301)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 19)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "読込ファイル："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Meiryo UI", 11.25!)
        Me.Label4.Location = New System.Drawing.Point(23, 338)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 19)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "出力ファイル："
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Meiryo UI", 11.25!)
        Me.Label5.Location = New System.Drawing.Point(14, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 19)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "設定パターン："
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Meiryo UI", 11.25!)
        Me.Label6.Location = New System.Drawing.Point(22, 83)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(97, 19)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "適用ハッシュ："
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'OpenFileDialog2
        '
        Me.OpenFileDialog2.FileName = "OpenFileDialog2"
        '
        'Cb02
        '
        Me.Cb02.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cb02.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cb02.FormattingEnabled = True
        Me.Cb02.Items.AddRange(New Object() {"SHA1", "SHA256"})
        Me.Cb02.Location = New System.Drawing.Point(125, 80)
        Me.Cb02.Name = "Cb02"
        Me.Cb02.Size = New System.Drawing.Size(273, 27)
        Me.Cb02.TabIndex = 16
        '
        'TB20
        '
        Me.TB20.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TB20.Location = New System.Drawing.Point(125, 298)
        Me.TB20.Name = "TB20"
        Me.TB20.Size = New System.Drawing.Size(456, 27)
        Me.TB20.TabIndex = 5
        Me.TB20.Text = "c:\"
        '
        'TB21
        '
        Me.TB21.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TB21.Location = New System.Drawing.Point(125, 335)
        Me.TB21.Name = "TB21"
        Me.TB21.Size = New System.Drawing.Size(456, 27)
        Me.TB21.TabIndex = 4
        Me.TB21.Text = "c:\"
        '
        'TB11
        '
        Me.TB11.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TB11.Location = New System.Drawing.Point(125, 147)
        Me.TB11.Name = "TB11"
        Me.TB11.Size = New System.Drawing.Size(273, 27)
        Me.TB11.TabIndex = 3
        Me.TB11.Text = "Password"
        '
        'TB10
        '
        Me.TB10.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TB10.Location = New System.Drawing.Point(125, 113)
        Me.TB10.Name = "TB10"
        Me.TB10.Size = New System.Drawing.Size(273, 27)
        Me.TB10.TabIndex = 2
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(125, 187)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(191, 23)
        Me.CheckBox1.TabIndex = 1
        Me.CheckBox1.Text = "ヘッダーを処理対象外とする"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox3.Location = New System.Drawing.Point(125, 216)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(135, 23)
        Me.CheckBox3.TabIndex = 20
        Me.CheckBox3.Text = "Tab区切りファイル"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(634, 435)
        Me.Controls.Add(Me.CheckBox3)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Cb02)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Bt21)
        Me.Controls.Add(Me.Bt20)
        Me.Controls.Add(Me.Bt11)
        Me.Controls.Add(Me.Bt10)
        Me.Controls.Add(Me.Cb01)
        Me.Controls.Add(Me.TB20)
        Me.Controls.Add(Me.TB21)
        Me.Controls.Add(Me.TB11)
        Me.Controls.Add(Me.TB10)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Bt01)
        Me.Name = "Form1"
        Me.Text = "HashConverter 【試用版】"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Bt01 As Button
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents TB10 As TextBox
    Friend WithEvents TB11 As TextBox
    Friend WithEvents TB20 As TextBox
    Friend WithEvents TB21 As TextBox
    Friend WithEvents Cb01 As ComboBox
    Friend WithEvents Bt10 As Button
    Friend WithEvents Bt11 As Button
    Friend WithEvents Bt20 As Button
    Friend WithEvents Bt21 As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Cb02 As ComboBox
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents OpenFileDialog2 As OpenFileDialog
    Friend WithEvents CheckBox3 As CheckBox
End Class
