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
        Me.Lbl_gm = New System.Windows.Forms.Label()
        Me.Btn_gm000 = New System.Windows.Forms.Button()
        Me.Btn_gm001 = New System.Windows.Forms.Button()
        Me.Btn_gm003 = New System.Windows.Forms.Button()
        Me.Btn_gm002 = New System.Windows.Forms.Button()
        Me.Btn_gm006 = New System.Windows.Forms.Button()
        Me.Btn_gm005 = New System.Windows.Forms.Button()
        Me.Btn_gm004 = New System.Windows.Forms.Button()
        Me.Btn_gm007 = New System.Windows.Forms.Button()
        Me.Pic_gm00 = New System.Windows.Forms.PictureBox()
        CType(Me.Pic_gm00, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Lbl_gm
        '
        Me.Lbl_gm.AutoSize = True
        Me.Lbl_gm.Location = New System.Drawing.Point(80, 15)
        Me.Lbl_gm.Name = "Lbl_gm"
        Me.Lbl_gm.Size = New System.Drawing.Size(38, 12)
        Me.Lbl_gm.TabIndex = 0
        Me.Lbl_gm.Text = "Label1"
        '
        'Btn_gm000
        '
        Me.Btn_gm000.Location = New System.Drawing.Point(55, 35)
        Me.Btn_gm000.Name = "Btn_gm000"
        Me.Btn_gm000.Size = New System.Drawing.Size(80, 20)
        Me.Btn_gm000.TabIndex = 1
        Me.Btn_gm000.Text = "OK"
        Me.Btn_gm000.UseVisualStyleBackColor = True
        '
        'Btn_gm001
        '
        Me.Btn_gm001.Location = New System.Drawing.Point(55, 65)
        Me.Btn_gm001.Name = "Btn_gm001"
        Me.Btn_gm001.Size = New System.Drawing.Size(80, 20)
        Me.Btn_gm001.TabIndex = 2
        Me.Btn_gm001.Text = "キャンセル"
        Me.Btn_gm001.UseVisualStyleBackColor = True
        '
        'Btn_gm003
        '
        Me.Btn_gm003.Location = New System.Drawing.Point(55, 125)
        Me.Btn_gm003.Name = "Btn_gm003"
        Me.Btn_gm003.Size = New System.Drawing.Size(80, 20)
        Me.Btn_gm003.TabIndex = 4
        Me.Btn_gm003.Text = "いいえ"
        Me.Btn_gm003.UseVisualStyleBackColor = True
        '
        'Btn_gm002
        '
        Me.Btn_gm002.Location = New System.Drawing.Point(55, 95)
        Me.Btn_gm002.Name = "Btn_gm002"
        Me.Btn_gm002.Size = New System.Drawing.Size(80, 20)
        Me.Btn_gm002.TabIndex = 3
        Me.Btn_gm002.Text = "はい"
        Me.Btn_gm002.UseVisualStyleBackColor = True
        '
        'Btn_gm006
        '
        Me.Btn_gm006.Location = New System.Drawing.Point(55, 215)
        Me.Btn_gm006.Name = "Btn_gm006"
        Me.Btn_gm006.Size = New System.Drawing.Size(80, 20)
        Me.Btn_gm006.TabIndex = 7
        Me.Btn_gm006.Text = "無視"
        Me.Btn_gm006.UseVisualStyleBackColor = True
        '
        'Btn_gm005
        '
        Me.Btn_gm005.Location = New System.Drawing.Point(55, 185)
        Me.Btn_gm005.Name = "Btn_gm005"
        Me.Btn_gm005.Size = New System.Drawing.Size(80, 20)
        Me.Btn_gm005.TabIndex = 6
        Me.Btn_gm005.Text = "再試行"
        Me.Btn_gm005.UseVisualStyleBackColor = True
        '
        'Btn_gm004
        '
        Me.Btn_gm004.Location = New System.Drawing.Point(55, 155)
        Me.Btn_gm004.Name = "Btn_gm004"
        Me.Btn_gm004.Size = New System.Drawing.Size(80, 20)
        Me.Btn_gm004.TabIndex = 5
        Me.Btn_gm004.Text = "中止"
        Me.Btn_gm004.UseVisualStyleBackColor = True
        '
        'Btn_gm007
        '
        Me.Btn_gm007.Location = New System.Drawing.Point(55, 245)
        Me.Btn_gm007.Name = "Btn_gm007"
        Me.Btn_gm007.Size = New System.Drawing.Size(80, 20)
        Me.Btn_gm007.TabIndex = 8
        Me.Btn_gm007.Text = "ヘルプ"
        Me.Btn_gm007.UseVisualStyleBackColor = True
        '
        'Pic_gm00
        '
        Me.Pic_gm00.Location = New System.Drawing.Point(20, 12)
        Me.Pic_gm00.Name = "Pic_gm00"
        Me.Pic_gm00.Size = New System.Drawing.Size(45, 45)
        Me.Pic_gm00.TabIndex = 9
        Me.Pic_gm00.TabStop = False
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(213, 314)
        Me.ControlBox = False
        Me.Controls.Add(Me.Pic_gm00)
        Me.Controls.Add(Me.Btn_gm007)
        Me.Controls.Add(Me.Btn_gm006)
        Me.Controls.Add(Me.Btn_gm005)
        Me.Controls.Add(Me.Btn_gm004)
        Me.Controls.Add(Me.Btn_gm003)
        Me.Controls.Add(Me.Btn_gm002)
        Me.Controls.Add(Me.Btn_gm001)
        Me.Controls.Add(Me.Btn_gm000)
        Me.Controls.Add(Me.Lbl_gm)
        Me.Name = "FrmMain"
        Me.Text = "FrmMain"
        CType(Me.Pic_gm00, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Lbl_gm As System.Windows.Forms.Label
    Friend WithEvents Btn_gm000 As System.Windows.Forms.Button
    Friend WithEvents Btn_gm001 As System.Windows.Forms.Button
    Friend WithEvents Btn_gm003 As System.Windows.Forms.Button
    Friend WithEvents Btn_gm002 As System.Windows.Forms.Button
    Friend WithEvents Btn_gm006 As System.Windows.Forms.Button
    Friend WithEvents Btn_gm005 As System.Windows.Forms.Button
    Friend WithEvents Btn_gm004 As System.Windows.Forms.Button
    Friend WithEvents Btn_gm007 As System.Windows.Forms.Button
    Friend WithEvents Pic_gm00 As System.Windows.Forms.PictureBox
End Class
