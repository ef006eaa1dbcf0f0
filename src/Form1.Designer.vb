Partial Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    Friend WithEvents start As System.Windows.Forms.Button
    Friend WithEvents disp As System.Windows.Forms.Label
    Friend WithEvents time As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.start = New System.Windows.Forms.Button
        Me.disp = New System.Windows.Forms.Label
        Me.time = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'start
        '
        Me.start.Cursor = System.Windows.Forms.Cursors.Hand
        Me.start.Dock = System.Windows.Forms.DockStyle.Fill
        Me.start.Name = "start"
        Me.start.Size = New System.Drawing.Size(111, 42)
        Me.start.TabIndex = 0
        Me.start.Text = "スタート"
        '
        'disp
        '
        Me.disp.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.disp.Location = New System.Drawing.Point(16, 8)
        Me.disp.Name = "disp"
        Me.disp.Size = New System.Drawing.Size(24, 24)
        Me.disp.TabIndex = 1
        Me.disp.Text = "0"
        Me.disp.Visible = False
        '
        'time
        '
        Me.time.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.time.Location = New System.Drawing.Point(64, 16)
        Me.time.Name = "time"
        Me.time.Size = New System.Drawing.Size(40, 16)
        Me.time.TabIndex = 2
        Me.time.Text = "0 sec."
        Me.time.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(111, 42)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.time, Me.disp, Me.start})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "憶"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
