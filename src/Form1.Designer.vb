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
        Me.cbo_year = New System.Windows.Forms.ComboBox()
        Me.cbo_month = New System.Windows.Forms.ComboBox()
        Me.btn_today = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.today_year = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.today_month = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.today_day = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.txt_ver = New System.Windows.Forms.TextBox()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cbo_year
        '
        Me.cbo_year.FormattingEnabled = True
        Me.cbo_year.Location = New System.Drawing.Point(25, 12)
        Me.cbo_year.Name = "cbo_year"
        Me.cbo_year.Size = New System.Drawing.Size(65, 20)
        Me.cbo_year.TabIndex = 0
        '
        'cbo_month
        '
        Me.cbo_month.FormattingEnabled = True
        Me.cbo_month.Location = New System.Drawing.Point(119, 12)
        Me.cbo_month.Name = "cbo_month"
        Me.cbo_month.Size = New System.Drawing.Size(46, 20)
        Me.cbo_month.TabIndex = 1
        '
        'btn_today
        '
        Me.btn_today.Location = New System.Drawing.Point(12, 214)
        Me.btn_today.Name = "btn_today"
        Me.btn_today.Size = New System.Drawing.Size(61, 23)
        Me.btn_today.TabIndex = 44
        Me.btn_today.Text = "本日"
        Me.btn_today.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(96, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(17, 12)
        Me.Label8.TabIndex = 52
        Me.Label8.Text = "年"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(171, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(17, 12)
        Me.Label9.TabIndex = 53
        Me.Label9.Text = "月"
        '
        'today_year
        '
        Me.today_year.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.today_year.Enabled = False
        Me.today_year.Location = New System.Drawing.Point(98, 214)
        Me.today_year.Name = "today_year"
        Me.today_year.Size = New System.Drawing.Size(60, 19)
        Me.today_year.TabIndex = 54
        Me.today_year.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(164, 217)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(17, 12)
        Me.Label10.TabIndex = 55
        Me.Label10.Text = "年"
        '
        'today_month
        '
        Me.today_month.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.today_month.Enabled = False
        Me.today_month.Location = New System.Drawing.Point(184, 214)
        Me.today_month.Name = "today_month"
        Me.today_month.Size = New System.Drawing.Size(34, 19)
        Me.today_month.TabIndex = 56
        Me.today_month.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(227, 217)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(17, 12)
        Me.Label11.TabIndex = 57
        Me.Label11.Text = "月"
        '
        'today_day
        '
        Me.today_day.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.today_day.Enabled = False
        Me.today_day.Location = New System.Drawing.Point(250, 214)
        Me.today_day.Name = "today_day"
        Me.today_day.Size = New System.Drawing.Size(34, 19)
        Me.today_day.TabIndex = 58
        Me.today_day.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(290, 219)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(17, 12)
        Me.Label12.TabIndex = 59
        Me.Label12.Text = "日"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(13, 38)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.Size = New System.Drawing.Size(293, 167)
        Me.DataGridView1.TabIndex = 60
        '
        'txt_ver
        '
        Me.txt_ver.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.txt_ver.Enabled = False
        Me.txt_ver.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_ver.Location = New System.Drawing.Point(229, 13)
        Me.txt_ver.Name = "txt_ver"
        Me.txt_ver.Size = New System.Drawing.Size(77, 18)
        Me.txt_ver.TabIndex = 61
        Me.txt_ver.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(324, 249)
        Me.Controls.Add(Me.txt_ver)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.today_day)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.today_month)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.today_year)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.btn_today)
        Me.Controls.Add(Me.cbo_month)
        Me.Controls.Add(Me.cbo_year)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cbo_year As ComboBox
    Friend WithEvents cbo_month As ComboBox
    Friend WithEvents btn_today As Button
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents today_year As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents today_month As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents today_day As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents txt_ver As TextBox
End Class
