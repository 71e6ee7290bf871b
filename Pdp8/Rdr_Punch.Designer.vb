Partial Public Class Rdr_Punch
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Reader As System.Windows.Forms.Button
    Friend WithEvents Punch As System.Windows.Forms.Button
    Friend WithEvents SavePunch As System.Windows.Forms.SaveFileDialog
    Friend WithEvents BitMask As System.Windows.Forms.CheckBox
    Friend WithEvents Tt1 As System.Windows.Forms.ToolTip
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents RK05_File As System.Windows.Forms.TextBox
    Friend WithEvents DF32_File As System.Windows.Forms.TextBox
    Friend WithEvents Sel_File1 As System.Windows.Forms.Button
    Friend WithEvents OpenDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DF32_Type As System.Windows.Forms.Button
    Friend WithEvents Sel_File_2 As System.Windows.Forms.Button
    Friend WithEvents Gbx1 As System.Windows.Forms.GroupBox
    Friend WithEvents RKBoot As System.Windows.Forms.RadioButton
    Friend WithEvents DFBoot As System.Windows.Forms.RadioButton
    Friend WithEvents RXBoot As System.Windows.Forms.RadioButton
    Friend WithEvents Rmt As System.Windows.Forms.CheckBox
    <DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Rdr_Punch))
        Me.Reader = New System.Windows.Forms.Button
        Me.Punch = New System.Windows.Forms.Button
        Me.SavePunch = New System.Windows.Forms.SaveFileDialog
        Me.BitMask = New System.Windows.Forms.CheckBox
        Me.Tt1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.RK05_File = New System.Windows.Forms.TextBox
        Me.DF32_File = New System.Windows.Forms.TextBox
        Me.RKBoot = New System.Windows.Forms.RadioButton
        Me.DFBoot = New System.Windows.Forms.RadioButton
        Me.RXBoot = New System.Windows.Forms.RadioButton
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Sel_File1 = New System.Windows.Forms.Button
        Me.Sel_File_2 = New System.Windows.Forms.Button
        Me.OpenDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.DF32_Type = New System.Windows.Forms.Button
        Me.Gbx1 = New System.Windows.Forms.GroupBox
        Me.Rmt = New System.Windows.Forms.CheckBox
        Me.Gbx1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Reader
        '
        Me.Reader.AllowDrop = True
        Me.Reader.BackColor = System.Drawing.Color.Goldenrod
        Me.Reader.Image = CType(resources.GetObject("Reader.Image"), System.Drawing.Image)
        Me.Reader.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Reader.Location = New System.Drawing.Point(8, 24)
        Me.Reader.Name = "Reader"
        Me.Reader.Size = New System.Drawing.Size(128, 64)
        Me.Reader.TabIndex = 2
        Me.Reader.Text = "Button1"
        Me.Reader.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Tt1.SetToolTip(Me.Reader, "Drop a file here to load the Reader")
        Me.Reader.UseVisualStyleBackColor = False
        '
        'Punch
        '
        Me.Punch.AllowDrop = True
        Me.Punch.BackColor = System.Drawing.Color.Goldenrod
        Me.Punch.Image = CType(resources.GetObject("Punch.Image"), System.Drawing.Image)
        Me.Punch.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Punch.Location = New System.Drawing.Point(8, 96)
        Me.Punch.Name = "Punch"
        Me.Punch.Size = New System.Drawing.Size(128, 64)
        Me.Punch.TabIndex = 3
        Me.Punch.Text = "Button1"
        Me.Punch.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Tt1.SetToolTip(Me.Punch, "Click to save the punched tape file")
        Me.Punch.UseVisualStyleBackColor = False
        '
        'SavePunch
        '
        '
        'BitMask
        '
        Me.BitMask.Location = New System.Drawing.Point(8, 0)
        Me.BitMask.Name = "BitMask"
        Me.BitMask.Size = New System.Drawing.Size(80, 24)
        Me.BitMask.TabIndex = 4
        Me.BitMask.Text = "7 Bit Mode"
        '
        'Tt1
        '
        '
        'RK05_File
        '
        Me.RK05_File.Location = New System.Drawing.Point(8, 192)
        Me.RK05_File.Name = "RK05_File"
        Me.RK05_File.Size = New System.Drawing.Size(72, 20)
        Me.RK05_File.TabIndex = 5
        Me.RK05_File.Text = "TextBox1"
        Me.Tt1.SetToolTip(Me.RK05_File, "RK05 Disk Filename")
        '
        'DF32_File
        '
        Me.DF32_File.Location = New System.Drawing.Point(8, 232)
        Me.DF32_File.Name = "DF32_File"
        Me.DF32_File.Size = New System.Drawing.Size(72, 20)
        Me.DF32_File.TabIndex = 6
        Me.DF32_File.Text = "TextBox1"
        Me.Tt1.SetToolTip(Me.DF32_File, "DF32 Disk Filename")
        '
        'RKBoot
        '
        Me.RKBoot.Location = New System.Drawing.Point(8, 8)
        Me.RKBoot.Name = "RKBoot"
        Me.RKBoot.Size = New System.Drawing.Size(16, 20)
        Me.RKBoot.TabIndex = 16
        Me.Tt1.SetToolTip(Me.RKBoot, "Boot RK05")
        '
        'DFBoot
        '
        Me.DFBoot.Location = New System.Drawing.Point(8, 48)
        Me.DFBoot.Name = "DFBoot"
        Me.DFBoot.Size = New System.Drawing.Size(16, 24)
        Me.DFBoot.TabIndex = 17
        Me.Tt1.SetToolTip(Me.DFBoot, "Boot DF32/RF08")
        '
        'RXBoot
        '
        Me.RXBoot.Location = New System.Drawing.Point(8, 68)
        Me.RXBoot.Name = "RXBoot"
        Me.RXBoot.Size = New System.Drawing.Size(16, 24)
        Me.RXBoot.TabIndex = 17
        Me.Tt1.SetToolTip(Me.RXBoot, "Boot RX50")
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'Sel_File1
        '
        Me.Sel_File1.BackColor = System.Drawing.Color.Gray
        Me.Sel_File1.Location = New System.Drawing.Point(84, 192)
        Me.Sel_File1.Name = "Sel_File1"
        Me.Sel_File1.Size = New System.Drawing.Size(18, 16)
        Me.Sel_File1.TabIndex = 7
        Me.Sel_File1.Text = "..."
        Me.Sel_File1.UseVisualStyleBackColor = False
        '
        'Sel_File_2
        '
        Me.Sel_File_2.BackColor = System.Drawing.Color.Gray
        Me.Sel_File_2.Location = New System.Drawing.Point(84, 232)
        Me.Sel_File_2.Name = "Sel_File_2"
        Me.Sel_File_2.Size = New System.Drawing.Size(18, 16)
        Me.Sel_File_2.TabIndex = 8
        Me.Sel_File_2.Text = "...."
        Me.Sel_File_2.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Chocolate
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Location = New System.Drawing.Point(24, 168)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 1)
        Me.Label1.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 168)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(136, 16)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "RK05                         Boot"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 216)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 16)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "DF32/RF08"
        '
        'DF32_Type
        '
        Me.DF32_Type.BackColor = System.Drawing.Color.Gray
        Me.DF32_Type.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DF32_Type.Location = New System.Drawing.Point(8, 256)
        Me.DF32_Type.Name = "DF32_Type"
        Me.DF32_Type.Size = New System.Drawing.Size(72, 24)
        Me.DF32_Type.TabIndex = 14
        Me.DF32_Type.Text = "DF32"
        Me.DF32_Type.UseVisualStyleBackColor = False
        '
        'Gbx1
        '
        Me.Gbx1.Controls.Add(Me.RKBoot)
        Me.Gbx1.Controls.Add(Me.DFBoot)
        Me.Gbx1.Controls.Add(Me.RXBoot)
        Me.Gbx1.Location = New System.Drawing.Point(112, 184)
        Me.Gbx1.Name = "Gbx1"
        Me.Gbx1.Size = New System.Drawing.Size(32, 96)
        Me.Gbx1.TabIndex = 15
        Me.Gbx1.TabStop = False
        '
        'Rmt
        '
        Me.Rmt.Location = New System.Drawing.Point(88, 0)
        Me.Rmt.Name = "Rmt"
        Me.Rmt.Size = New System.Drawing.Size(120, 24)
        Me.Rmt.TabIndex = 16
        Me.Rmt.Text = "Rmt"
        '
        'Rdr_Punch
        '
        Me.AllowDrop = True
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.PapayaWhip
        Me.ClientSize = New System.Drawing.Size(152, 288)
        Me.Controls.Add(Me.Rmt)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Gbx1)
        Me.Controls.Add(Me.DF32_Type)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Sel_File_2)
        Me.Controls.Add(Me.Sel_File1)
        Me.Controls.Add(Me.DF32_File)
        Me.Controls.Add(Me.RK05_File)
        Me.Controls.Add(Me.BitMask)
        Me.Controls.Add(Me.Punch)
        Me.Controls.Add(Me.Reader)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Rdr_Punch"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Rdr/Pnch/Disk"
        Me.Gbx1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
