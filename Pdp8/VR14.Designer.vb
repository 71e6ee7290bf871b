<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VR14
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Pic1 As System.Windows.Forms.PictureBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Pic1 = New System.Windows.Forms.PictureBox()
        CType(Me.Pic1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 50
        '
        'Pic1
        '
        Me.Pic1.BackColor = System.Drawing.Color.FromArgb(0, 0, 64)
        Me.Pic1.Location = New System.Drawing.Point(-4, -1)
        Me.Pic1.Name = "Pic1"
        Me.Pic1.Size = New System.Drawing.Size(512, 512)
        Me.Pic1.TabIndex = 0
        Me.Pic1.TabStop = False
        '
        'VR14
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(508, 511)
        Me.ControlBox = False
        Me.Controls.Add(Me.Pic1)
        Me.MaximizeBox = False
        Me.Name = "VR14"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "VR14"
        CType(Me.Pic1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
