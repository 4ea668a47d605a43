' Stand-in for esptool.exe together with the ESP32 board behind the serial port, for running the
' program where neither can be had. It keeps the board's 4 MiB flash as a file named after the port
' (ttyUSB0.flash for /dev/ttyUSB0) in the folder that it runs in: erase_flash fills it with 0xFF;
' write_flash writes each image at its hex offset and leaves the rest as it was. Like esptool, it
' fails when the port doesn't exist (no board plugged in) or an image file is missing.
Module Esptool
    Private Const FlashSize = 4 * 1024 * 1024
    Private ReadOnly TakesValue As String() = {"--chip", "--port", "--baud", "--before", "--after", "--flash_mode", "--flash_freq", "--flash_size"}

    Function Main(args As String()) As Integer
        Dim port As String = Nothing
        Dim command As String = Nothing
        Dim images As New List(Of String)
        Dim i = 0
        While i < args.Length
            If TakesValue.Contains(args(i)) Then
                If args(i) = "--port" Then port = args(i + 1)
                i += 1
            ElseIf command Is Nothing Then
                command = args(i)
            ElseIf Not args(i).StartsWith("-") Then
                images.Add(args(i))
            End If
            i += 1
        End While

        If Not IO.Ports.SerialPort.GetPortNames().Contains(port) Then
            Console.Error.WriteLine("A fatal error occurred: Could not open " & port & ", the port doesn't exist")
            Return 2
        End If
        For j = 1 To images.Count - 1 Step 2
            If Not IO.File.Exists(images(j)) Then
                Console.Error.WriteLine("esptool write_flash: error: can't open '" & images(j) & "': No such file or directory")
                Return 2
            End If
        Next

        Dim flashFile = IO.Path.GetFileName(port) & ".flash"
        Dim flash As Byte()
        If command = "erase_flash" OrElse Not IO.File.Exists(flashFile) Then
            flash = Enumerable.Repeat(CByte(&HFF), FlashSize).ToArray()
        Else
            flash = IO.File.ReadAllBytes(flashFile)
        End If
        For j = 0 To images.Count - 2 Step 2
            Dim image = IO.File.ReadAllBytes(images(j + 1))
            Array.Copy(image, 0, flash, Convert.ToInt32(images(j), 16), image.Length)
            Console.WriteLine("Wrote " & image.Length & " bytes at " & images(j) & " from " & images(j + 1))
        Next
        IO.File.WriteAllBytes(flashFile, flash)
        Console.WriteLine(command & " done on " & port)
        Return 0
    End Function
End Module
