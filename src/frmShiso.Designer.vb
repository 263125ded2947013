Partial Class frmShiso
    Inherits System.Windows.Forms.Form

  Public Sub New()
    MyBase.New()

    'This call is required by the Windows Form Designer.
    InitializeComponent()
  End Sub

  'Form overrides dispose to clean up the component list.
  Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing Then
      If Not (components Is Nothing) Then
        components.Dispose()
      End If
    End If
    MyBase.Dispose(disposing)
  End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents txtInp1 As System.Windows.Forms.TextBox
    Friend WithEvents txtInp2 As System.Windows.Forms.TextBox
    Friend WithEvents txtInp3 As System.Windows.Forms.TextBox
    Friend WithEvents txtInp4 As System.Windows.Forms.TextBox
    Friend WithEvents txtInp5 As System.Windows.Forms.TextBox
    Friend WithEvents txtOut1 As System.Windows.Forms.TextBox
    Friend WithEvents txtOut2 As System.Windows.Forms.TextBox
  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmShiso))
    Me.txtInp1 = New System.Windows.Forms.TextBox
    Me.txtInp2 = New System.Windows.Forms.TextBox
    Me.txtInp3 = New System.Windows.Forms.TextBox
    Me.txtInp4 = New System.Windows.Forms.TextBox
    Me.txtInp5 = New System.Windows.Forms.TextBox
    Me.Label1 = New System.Windows.Forms.Label
    Me.txtOut1 = New System.Windows.Forms.TextBox
    Me.txtOut2 = New System.Windows.Forms.TextBox
    Me.Button1 = New System.Windows.Forms.Button
    Me.Button2 = New System.Windows.Forms.Button
    Me.Button3 = New System.Windows.Forms.Button
    Me.SuspendLayout()
    '
    'txtInp1
    '
    Me.txtInp1.BackColor = System.Drawing.Color.Silver
    Me.txtInp1.Font = New System.Drawing.Font("Times New Roman", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtInp1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
    Me.txtInp1.Location = New System.Drawing.Point(8, 8)
    Me.txtInp1.MaxLength = 1
    Me.txtInp1.Name = "txtInp1"
    Me.txtInp1.Size = New System.Drawing.Size(28, 44)
    Me.txtInp1.TabIndex = 0
    Me.txtInp1.Text = ""
    Me.txtInp1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'txtInp2
    '
    Me.txtInp2.BackColor = System.Drawing.Color.Silver
    Me.txtInp2.Font = New System.Drawing.Font("Times New Roman", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtInp2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
    Me.txtInp2.Location = New System.Drawing.Point(36, 8)
    Me.txtInp2.MaxLength = 1
    Me.txtInp2.Name = "txtInp2"
    Me.txtInp2.Size = New System.Drawing.Size(28, 44)
    Me.txtInp2.TabIndex = 1
    Me.txtInp2.Text = ""
    Me.txtInp2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'txtInp3
    '
    Me.txtInp3.BackColor = System.Drawing.Color.Silver
    Me.txtInp3.Font = New System.Drawing.Font("Times New Roman", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtInp3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
    Me.txtInp3.Location = New System.Drawing.Point(64, 8)
    Me.txtInp3.MaxLength = 1
    Me.txtInp3.Name = "txtInp3"
    Me.txtInp3.Size = New System.Drawing.Size(28, 44)
    Me.txtInp3.TabIndex = 2
    Me.txtInp3.Text = ""
    Me.txtInp3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'txtInp4
    '
    Me.txtInp4.BackColor = System.Drawing.Color.Silver
    Me.txtInp4.Font = New System.Drawing.Font("Times New Roman", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtInp4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
    Me.txtInp4.Location = New System.Drawing.Point(92, 8)
    Me.txtInp4.MaxLength = 1
    Me.txtInp4.Name = "txtInp4"
    Me.txtInp4.Size = New System.Drawing.Size(28, 44)
    Me.txtInp4.TabIndex = 3
    Me.txtInp4.Text = ""
    Me.txtInp4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'txtInp5
    '
    Me.txtInp5.BackColor = System.Drawing.Color.Silver
    Me.txtInp5.Font = New System.Drawing.Font("Times New Roman", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtInp5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
    Me.txtInp5.Location = New System.Drawing.Point(156, 8)
    Me.txtInp5.MaxLength = 2
    Me.txtInp5.Name = "txtInp5"
    Me.txtInp5.Size = New System.Drawing.Size(40, 44)
    Me.txtInp5.TabIndex = 5
    Me.txtInp5.Text = ""
    Me.txtInp5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Label1
    '
    Me.Label1.Font = New System.Drawing.Font("Times New Roman", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.ForeColor = System.Drawing.Color.White
    Me.Label1.Location = New System.Drawing.Point(124, 12)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(32, 36)
    Me.Label1.TabIndex = 4
    Me.Label1.Text = "="
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'txtOut1
    '
    Me.txtOut1.BackColor = System.Drawing.Color.Black
    Me.txtOut1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.txtOut1.ForeColor = System.Drawing.Color.Lime
    Me.txtOut1.Location = New System.Drawing.Point(8, 64)
    Me.txtOut1.Multiline = True
    Me.txtOut1.Name = "txtOut1"
    Me.txtOut1.ReadOnly = True
    Me.txtOut1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
    Me.txtOut1.Size = New System.Drawing.Size(112, 120)
    Me.txtOut1.TabIndex = 6
    Me.txtOut1.TabStop = False
    Me.txtOut1.Text = ""
    '
    'txtOut2
    '
    Me.txtOut2.BackColor = System.Drawing.Color.Black
    Me.txtOut2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.txtOut2.ForeColor = System.Drawing.Color.Lime
    Me.txtOut2.Location = New System.Drawing.Point(132, 64)
    Me.txtOut2.MaxLength = 10
    Me.txtOut2.Name = "txtOut2"
    Me.txtOut2.ReadOnly = True
    Me.txtOut2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
    Me.txtOut2.Size = New System.Drawing.Size(64, 22)
    Me.txtOut2.TabIndex = 7
    Me.txtOut2.TabStop = False
    Me.txtOut2.Text = ""
    '
    'Button1
    '
    Me.Button1.BackColor = System.Drawing.SystemColors.Control
    Me.Button1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Button1.Location = New System.Drawing.Point(132, 96)
    Me.Button1.Name = "Button1"
    Me.Button1.Size = New System.Drawing.Size(64, 24)
    Me.Button1.TabIndex = 8
    Me.Button1.Text = "計算"
    '
    'Button2
    '
    Me.Button2.BackColor = System.Drawing.SystemColors.Control
    Me.Button2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Button2.Location = New System.Drawing.Point(132, 128)
    Me.Button2.Name = "Button2"
    Me.Button2.Size = New System.Drawing.Size(64, 24)
    Me.Button2.TabIndex = 9
    Me.Button2.Text = "クリア"
    '
    'Button3
    '
    Me.Button3.BackColor = System.Drawing.SystemColors.Control
    Me.Button3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Button3.Location = New System.Drawing.Point(132, 160)
    Me.Button3.Name = "Button3"
    Me.Button3.Size = New System.Drawing.Size(64, 24)
    Me.Button3.TabIndex = 10
    Me.Button3.Text = "終了"
    '
    'frmShiso
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
    Me.BackColor = System.Drawing.Color.Black
    Me.ClientSize = New System.Drawing.Size(208, 194)
    Me.Controls.Add(Me.Button3)
    Me.Controls.Add(Me.Button2)
    Me.Controls.Add(Me.Button1)
    Me.Controls.Add(Me.txtOut2)
    Me.Controls.Add(Me.txtOut1)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.txtInp5)
    Me.Controls.Add(Me.txtInp4)
    Me.Controls.Add(Me.txtInp3)
    Me.Controls.Add(Me.txtInp2)
    Me.Controls.Add(Me.txtInp1)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.KeyPreview = True
    Me.Name = "Form1"
    Me.Text = "加減乗除deポン"
    Me.ResumeLayout(False)

  End Sub 'InitializeComponent

End Class
