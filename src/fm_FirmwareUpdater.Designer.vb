<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fm_FirmwareUpdater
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fm_FirmwareUpdater))
        Me.btn_update = New System.Windows.Forms.Button()
        Me.btn_openFol = New System.Windows.Forms.Button()
        Me.tb_fileName = New System.Windows.Forms.TextBox()
        Me.cb_com = New System.Windows.Forms.ComboBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.COM = New System.IO.Ports.SerialPort(Me.components)
        Me.SuspendLayout()
        '
        'btn_update
        '
        Me.btn_update.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_update.Location = New System.Drawing.Point(35, 184)
        Me.btn_update.Name = "btn_update"
        Me.btn_update.Size = New System.Drawing.Size(168, 64)
        Me.btn_update.TabIndex = 15
        Me.btn_update.Text = "更新"
        Me.btn_update.UseVisualStyleBackColor = True
        '
        'btn_openFol
        '
        Me.btn_openFol.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_openFol.Location = New System.Drawing.Point(607, 124)
        Me.btn_openFol.Name = "btn_openFol"
        Me.btn_openFol.Size = New System.Drawing.Size(64, 26)
        Me.btn_openFol.TabIndex = 14
        Me.btn_openFol.Text = "開く"
        Me.btn_openFol.UseVisualStyleBackColor = True
        '
        'tb_fileName
        '
        Me.tb_fileName.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tb_fileName.Location = New System.Drawing.Point(35, 127)
        Me.tb_fileName.Name = "tb_fileName"
        Me.tb_fileName.Size = New System.Drawing.Size(541, 23)
        Me.tb_fileName.TabIndex = 13
        '
        'cb_com
        '
        Me.cb_com.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cb_com.Location = New System.Drawing.Point(35, 51)
        Me.cb_com.Name = "cb_com"
        Me.cb_com.Size = New System.Drawing.Size(121, 24)
        Me.cb_com.TabIndex = 11
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(35, 87)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(272, 16)
        Me.TextBox2.TabIndex = 12
        Me.TextBox2.Text = "2.ファームウェアファイルを選択して下さい"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(35, 20)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(272, 16)
        Me.TextBox1.TabIndex = 16
        Me.TextBox1.Text = "1.対象製品のポートを選択して下さい"
        '
        'fm_FirmwareUpdater
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(710, 268)
        Me.Controls.Add(Me.btn_update)
        Me.Controls.Add(Me.btn_openFol)
        Me.Controls.Add(Me.tb_fileName)
        Me.Controls.Add(Me.cb_com)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox1)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "fm_FirmwareUpdater"
        Me.Text = "FirmwareUpdater"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_update As Button
    Friend WithEvents btn_openFol As Button
    Friend WithEvents tb_fileName As TextBox
    Friend WithEvents cb_com As ComboBox
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents COM As IO.Ports.SerialPort
End Class
