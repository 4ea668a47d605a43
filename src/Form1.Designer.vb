<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.btnFirmware = New System.Windows.Forms.Button()
        Me.btnArduino = New System.Windows.Forms.Button()
        Me.btnPython = New System.Windows.Forms.Button()
        Me.btnScratch = New System.Windows.Forms.Button()
        Me.btnMagicblocks = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"MagicBlocks", "Scratch", "MicroPython"})
        Me.ComboBox2.Location = New System.Drawing.Point(333, 227)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(121, 33)
        Me.ComboBox2.TabIndex = 9
        Me.ComboBox2.Visible = False
        '
        'ComboBox1
        '
        Me.ComboBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(37, 37)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(121, 33)
        Me.ComboBox1.TabIndex = 8
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.SystemColors.Control
        Me.Button2.Location = New System.Drawing.Point(294, 35)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(130, 35)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "Install  Driver"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox1.Location = New System.Drawing.Point(12, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(449, 100)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Serial Port"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.ComboBox2)
        Me.GroupBox2.Controls.Add(Me.Button9)
        Me.GroupBox2.Controls.Add(Me.btnFirmware)
        Me.GroupBox2.Controls.Add(Me.btnArduino)
        Me.GroupBox2.Controls.Add(Me.btnPython)
        Me.GroupBox2.Controls.Add(Me.btnScratch)
        Me.GroupBox2.Controls.Add(Me.btnMagicblocks)
        Me.GroupBox2.Controls.Add(Me.Panel1)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox2.Location = New System.Drawing.Point(12, 136)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(449, 213)
        Me.GroupBox2.TabIndex = 11
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Select Platform"
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.YellowGreen
        Me.Button9.ForeColor = System.Drawing.Color.White
        Me.Button9.Location = New System.Drawing.Point(227, 141)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(195, 55)
        Me.Button9.TabIndex = 5
        Me.Button9.Text = "Getting Started"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'btnFirmware
        '
        Me.btnFirmware.BackColor = System.Drawing.Color.DarkOrange
        Me.btnFirmware.FlatAppearance.BorderSize = 2
        Me.btnFirmware.ForeColor = System.Drawing.Color.White
        Me.btnFirmware.Location = New System.Drawing.Point(16, 141)
        Me.btnFirmware.Name = "btnFirmware"
        Me.btnFirmware.Size = New System.Drawing.Size(196, 55)
        Me.btnFirmware.TabIndex = 4
        Me.btnFirmware.Text = "Install Firmware"
        Me.btnFirmware.UseVisualStyleBackColor = False
        '
        'btnArduino
        '
        Me.btnArduino.BackColor = System.Drawing.Color.Blue
        Me.btnArduino.BackgroundImage = CType(resources.GetObject("btnArduino.BackgroundImage"), System.Drawing.Image)
        Me.btnArduino.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnArduino.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnArduino.FlatAppearance.BorderSize = 10
        Me.btnArduino.Location = New System.Drawing.Point(333, 39)
        Me.btnArduino.Name = "btnArduino"
        Me.btnArduino.Size = New System.Drawing.Size(89, 87)
        Me.btnArduino.TabIndex = 3
        Me.btnArduino.UseVisualStyleBackColor = False
        '
        'btnPython
        '
        Me.btnPython.BackgroundImage = CType(resources.GetObject("btnPython.BackgroundImage"), System.Drawing.Image)
        Me.btnPython.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPython.FlatAppearance.BorderSize = 2
        Me.btnPython.Location = New System.Drawing.Point(227, 39)
        Me.btnPython.Name = "btnPython"
        Me.btnPython.Size = New System.Drawing.Size(89, 87)
        Me.btnPython.TabIndex = 2
        Me.btnPython.UseVisualStyleBackColor = True
        '
        'btnScratch
        '
        Me.btnScratch.BackColor = System.Drawing.Color.White
        Me.btnScratch.BackgroundImage = CType(resources.GetObject("btnScratch.BackgroundImage"), System.Drawing.Image)
        Me.btnScratch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnScratch.FlatAppearance.BorderSize = 2
        Me.btnScratch.Location = New System.Drawing.Point(123, 39)
        Me.btnScratch.Name = "btnScratch"
        Me.btnScratch.Size = New System.Drawing.Size(89, 87)
        Me.btnScratch.TabIndex = 1
        Me.btnScratch.UseVisualStyleBackColor = False
        '
        'btnMagicblocks
        '
        Me.btnMagicblocks.BackgroundImage = CType(resources.GetObject("btnMagicblocks.BackgroundImage"), System.Drawing.Image)
        Me.btnMagicblocks.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMagicblocks.FlatAppearance.BorderSize = 2
        Me.btnMagicblocks.Location = New System.Drawing.Point(16, 39)
        Me.btnMagicblocks.Name = "btnMagicblocks"
        Me.btnMagicblocks.Size = New System.Drawing.Size(89, 87)
        Me.btnMagicblocks.TabIndex = 0
        Me.btnMagicblocks.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.Location = New System.Drawing.Point(5, 29)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(111, 106)
        Me.Panel1.TabIndex = 13
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(49, 100)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 20)
        Me.TextBox1.TabIndex = 12
        Me.TextBox1.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.DefaultExt = "bin"
        Me.OpenFileDialog1.Filter = " Binary files (*.bin)|*.bin"
        Me.OpenFileDialog1.InitialDirectory = "Examples"
        Me.OpenFileDialog1.RestoreDirectory = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(474, 357)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Norvania Utility 1.4"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox

    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnArduino As System.Windows.Forms.Button
    Friend WithEvents btnPython As System.Windows.Forms.Button
    Friend WithEvents btnScratch As System.Windows.Forms.Button
    Friend WithEvents btnMagicblocks As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents btnFirmware As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog

End Class
