''' <summary>
''' Flashes firmware onto an ESP32 board over a serial port by launching esptool through cmd. The
''' environment field holds the chosen firmware: Form1_Load sets it to MagicBlocks, and each
''' environment button overwrites it and moves Panel1 under that button. The Arduino button also
''' opens a file dialog, whose FileOk handler stores the chosen path in fileOpenPath.
''' btnFirmware_Click then reads the selected port, the environment and, for Arduino, fileOpenPath
''' to build one command line, shows it in TextBox1 and starts it without waiting.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Holds one of the four strings compared in btnFirmware_Click; any other value makes that
    ''' click do nothing.
    ''' </summary>
    Dim environment As String
    ''' <summary>
    ''' Set only by OpenFileDialog1_FileOk, so it stays empty until a file is accepted and keeps its
    ''' value across later environment changes.
    ''' </summary>
    Dim fileOpenPath As String


    ''' <summary>
    ''' End stops the whole application at once, skipping the normal form closing events.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs)
        End

    End Sub

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs)

    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Gives a default, so btnFirmware_Click has a value to compare before any environment
        ' button is pressed.
        environment = "MagicBlocks"
    End Sub

    Private Sub Label6_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Handles both MouseDown and MouseClick, so the list is rebuilt from the ports present just
    ''' before the drop-down opens; clearing first keeps the two runs per click from adding
    ''' duplicates.
    ''' </summary>
    Private Sub ComboBox1_MouseClick(sender As Object, e As MouseEventArgs) Handles ComboBox1.MouseClick, ComboBox1.MouseDown
        ComboBox1.Items.Clear()
        For Each sp As String In My.Computer.Ports.SerialPortNames
            ComboBox1.Items.Add(sp)

        Next


    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        ' Runs the bundled serial driver installer from the Resources folder next to the
        ' executable, passing no arguments.
        System.Diagnostics.Process.Start(Application.StartupPath + "\Resources\CH34x_Install_Windows_v3_4.EXE", "")

    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged

    End Sub
    Private Sub btnScratch_Click(sender As Object, e As EventArgs) Handles btnScratch.Click

        ' Panel1 acts as a marker whose x coordinate lines it up under the chosen button, here 111
        ' pixels from the left.
        Panel1.Location = New System.Drawing.Point(111, 29)

        environment = "MagicCode"
        btnFirmware.Enabled = True


    End Sub
    Private Sub btnMagicblocks_Click(sender As Object, e As EventArgs) Handles btnMagicblocks.Click

        Panel1.Location = New System.Drawing.Point(5, 29)

        environment = "MagicBlocks"
        btnFirmware.Enabled = True

    End Sub

    Private Sub btnPython_Click(sender As Object, e As EventArgs) Handles btnPython.Click

        Panel1.Location = New System.Drawing.Point(216, 29)

        environment = "MicroPython"
        btnFirmware.Enabled = True

    End Sub

    Private Sub btnArduino_Click(sender As Object, e As EventArgs) Handles btnArduino.Click
        environment = "Arduino"
        Panel1.Location = New System.Drawing.Point(322, 29)

        ' A cancelled dialog raises no FileOk, so any previously chosen path stays in
        ' fileOpenPath.
        OpenFileDialog1.InitialDirectory = Application.StartupPath + "\Examples"
        OpenFileDialog1.ShowDialog()

    End Sub

    Private Sub btnFirmware_Click(sender As Object, e As EventArgs) Handles btnFirmware.Click
        Dim appFolder = Application.StartupPath
        ' SelectedItem is Nothing until a port is picked, and IsNullOrEmpty treats that as empty,
        ' so a port is required before anything runs.
        If String.IsNullOrEmpty(ComboBox1.SelectedItem) Then
            MsgBox("Plug norvania to the Computer. If serial port is not availble install drivers and try again", MsgBoxStyle.OkOnly, "Select Serial Port")
        Else

            If environment.Equals("MagicBlocks") Then
                ' cmd /c first changes to the application's drive and folder so the relative .\Resources
                ' paths resolve there. The && chaining runs the write only if the erase succeeded.
                ' Bootloader goes to 0x1000, partitions to 0x8000, boot_app0 to 0xe000 and the
                ' application to 0x10000.
                Dim cmd = "/c CD /D """ + appFolder + """ && .\Resources\esptool.exe --chip esp32 --port " + ComboBox1.SelectedItem + " erase_flash" + " && .\Resources\esptool.exe" + " --chip esp32 --port " + ComboBox1.SelectedItem + " --baud 921600 --before default_reset --after hard_reset write_flash -z --flash_mode dio --flash_freq 40m --flash_size detect 0xe000 .\Resources\boot_app0.bin 0x1000 .\Resources\bootloader_dio_40m.bin 0x10000 .\Resources\magicblocks.bin 0x8000 .\Resources\partitions.bin"
                ' Echoes the exact command line so the user can see what was run.
                TextBox1.Text = cmd
                ' Process.Start returns at once; esptool runs in its own console window, and its
                ' result is not checked here.
                System.Diagnostics.Process.Start("cmd", cmd)

            ElseIf environment.Equals("MagicCode") Then
                Dim cmd = "/c CD /D """ + appFolder + """ && .\Resources\esptool.exe --chip esp32 --port " + ComboBox1.SelectedItem + " erase_flash" + " && .\Resources\esptool.exe" + " --chip esp32 --port " + ComboBox1.SelectedItem + " --baud 921600 --before default_reset --after hard_reset write_flash -z --flash_mode dio --flash_freq 40m --flash_size detect 0xe000 .\Resources\boot_app0.bin 0x1000 .\Resources\bootloader_dio_40m.bin 0x10000 .\Resources\magiccode.bin 0x8000 .\Resources\partitions.bin"
                TextBox1.Text = cmd
                System.Diagnostics.Process.Start("cmd", cmd)
            ElseIf environment.Equals("MicroPython") Then
                ' Writes a single image at 0x1000 after the erase, using esptool's default baud
                ' and flash settings.
                Dim cmd = "/c CD /D """ + appFolder + """ && .\Resources\esptool.exe --chip esp32 --port " + ComboBox1.SelectedItem + " erase_flash" + " && .\Resources\esptool.exe" + " --chip esp32 --port " + ComboBox1.SelectedItem + " write_flash -z 0x1000 .\Resources\microPython.bin"
                TextBox1.Text = cmd
                System.Diagnostics.Process.Start("cmd", cmd)
            ElseIf environment.Equals("Arduino") AndAlso String.IsNullOrEmpty(fileOpenPath) Then
                MsgBox("Choose the Arduino .bin file to install", MsgBoxStyle.OkOnly, "Select Firmware File")
            ElseIf environment.Equals("Arduino") Then

                ' The chosen file is quoted because its full path may contain spaces, and it fills
                ' the application slot while the other three images come from Resources.
                Dim cmd = "/c CD /D """ + appFolder + """ && .\Resources\esptool.exe --chip esp32 --port " + ComboBox1.SelectedItem + " erase_flash" + " && .\Resources\esptool.exe" + " --chip esp32 --port " + ComboBox1.SelectedItem + " --baud 921600 --before default_reset --after hard_reset write_flash -z --flash_mode dio --flash_freq 40m --flash_size detect 0xe000 .\Resources\boot_app0.bin 0x1000 .\Resources\bootloader_dio_40m.bin 0x10000 """ + fileOpenPath + """ 0x8000 .\Resources\partitions.bin"
                TextBox1.Text = cmd

                System.Diagnostics.Process.Start("cmd", cmd)

            End If
        End If
    End Sub


    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Dim webAddress = "https://www.boardvendor.example/learn/"
        Process.Start(webAddress)


    End Sub


    Private Sub Panel1_Paint_1(sender As Object, e As PaintEventArgs) Handles Panel1.Paint

    End Sub

    Private Sub OpenFileDialog1_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        ' GetFullPath turns the dialog's file name into an absolute path, which still resolves
        ' after the command changes directory.
        fileOpenPath = System.IO.Path.GetFullPath(OpenFileDialog1.FileName)
    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged

    End Sub
End Class
