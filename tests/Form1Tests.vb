<Assembly: CollectionBehavior(CollectionBehavior.CollectionPerAssembly)>

Public Class Form1Tests
    Private Shared Function ShowForm() As Form1
        Dim form As New Form1()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Private Shared Function Platform(form As Form1) As String
        ' Reads the non-public field environment by reflection, so renaming that field fails these
        ' tests at run time, not at compile time.
        Return GetType(Form1).GetField("environment", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(form)
    End Function

    ' Delivers a left click to the control the way the windowing system does: a button down and up.
    Private Shared Sub ClickOn(control As Control)
        Dim wndProc = GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' lParam holds y in the high 16 bits and x in the low ones. For a control 21 high and 121
        ' wide, y = 10 and x = 116, giving 655476: a point 5 pixels in from the right edge, where
        ' a combo box draws its arrow.
        Dim where = New IntPtr((control.Height \ 2) << 16 Or (control.Width - 5))
        ' &H201 and &H202 are the left button down and up messages, and wParam 1 marks the left
        ' button as held.
        For Each msg In {&H201, &H202}
            wndProc.Invoke(control, {Message.Create(control.Handle, msg, New IntPtr(1), where)})
        Next
        Application.DoEvents()
    End Sub

    Private Shared Function ChoosePort(form As Form1) As String
        ClickOn(form.ComboBox1)
        form.ComboBox1.SelectedIndex = 0
        Dim port As String = form.ComboBox1.SelectedItem
        ' Deleting the file left by an earlier test keeps AssertFlashed from passing on old
        ' contents.
        IO.File.Delete(FlashFile(port))
        Return port
    End Function

    ' Answers the next window that opens over the form (a message or a file dialog) once it shows.
    Private Shared Sub WhenModal(answer As Action(Of Form))
        ' Tick runs on the UI thread inside the modal's message loop, so the handler can reach the
        ' dialog while PerformClick is still blocked.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim dialog = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) TypeOf f IsNot Form1)
                                   If dialog Is Nothing Then Return
                                   ' Disposed before answering, so each call handles exactly one
                                   ' window.
                                   timer.Dispose()
                                   answer(dialog)
                               End Sub
        timer.Start()
    End Sub

    ' Clicks the button and closes the message that it shows; returns the message's caption.
    Private Shared Function CaptionOfMessageFrom(button As Button) As String
        Dim caption As String = Nothing
        WhenModal(Sub(dialog)
                      caption = dialog.Text
                      dialog.Close()
                  End Sub)
        ' Returns only once the message has been closed, so caption is set by then.
        button.PerformClick()
        Return caption
    End Function

    ' The esptool stand-in keeps the board's flash in the program folder, named after the port.
    Private Shared Function FlashFile(port As String) As String
        Return IO.Path.Combine(Application.StartupPath, IO.Path.GetFileName(port) & ".flash")
    End Function

    Private Shared Function Image(ParamArray path As String()) As Byte()
        Return IO.File.ReadAllBytes(IO.Path.Combine({Application.StartupPath}.Concat(path).ToArray()))
    End Function

    ' Install Firmware returns before the flash is written: waits until every image stands at its
    ' offset (a minute at most), then checks them.
    Private Shared Sub AssertFlashed(port As String, ParamArray images As (Offset As Integer, Bytes As Byte())())
        Dim flash As Byte() = {}
        ' Skip and Take on a missing or short flash give a shorter array, which fails the
        ' comparison instead of throwing.
        Dim at = Function(i As (Offset As Integer, Bytes As Byte())) flash.Skip(i.Offset).Take(i.Bytes.Length).ToArray()
        ' 600 tries of 100 ms each make the one-minute limit.
        For tries = 1 To 600
            Try
                flash = IO.File.ReadAllBytes(FlashFile(port))
            Catch ex As IO.IOException
            End Try
            If images.All(Function(i) at(i).SequenceEqual(i.Bytes)) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        For Each i In images
            Assert.Equal(i.Bytes, at(i))
        Next
    End Sub

    <Fact>
    Public Sub OpensWithTitleAndMagicBlocksChosen()
        Using form = ShowForm()
            Assert.Equal("Norvania Utility 1.4", form.Text)
            Assert.Equal("MagicBlocks", Platform(form))
        End Using
    End Sub

    <Fact>
    Public Sub ClickListsTheMachinesPortsOnce()
        Using form = ShowForm()
            Dim ports = IO.Ports.SerialPort.GetPortNames()
            Assert.NotEmpty(ports)
            ClickOn(form.ComboBox1)
            ClickOn(form.ComboBox1)
            Assert.Equal(ports, form.ComboBox1.Items.Cast(Of String)())
        End Using
    End Sub

    <Fact>
    Public Sub PlatformButtonsFrameTheChoiceAndSetThePlatform()
        Using form = ShowForm()
            WhenModal(Sub(dialog) dialog.Close())
            ' Each tuple holds a button, the Panel1.Left it should move the frame to, and the
            ' platform it should set.
            For Each choice In {(form.btnScratch, 111, "MagicCode"), (form.btnPython, 216, "MicroPython"), (form.btnArduino, 322, "Arduino"), (form.btnMagicblocks, 5, "MagicBlocks")}
                choice.Item1.PerformClick()
                Assert.Equal(choice.Item2, form.Panel1.Left)
                Assert.Equal(choice.Item3, Platform(form))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub MagicBlocksWritesFourImagesAtTheirOffsets()
        Using form = ShowForm()
            Dim port = ChoosePort(form)
            form.btnMagicblocks.PerformClick()
            form.btnFirmware.PerformClick()
            AssertFlashed(port, (&H1000, Image("Resources", "bootloader_dio_40m.bin")), (&H8000, Image("Resources", "partitions.bin")),
                          (&HE000, Image("Resources", "boot_app0.bin")), (&H10000, Image("Resources", "magicblocks.bin")))
        End Using
    End Sub

    <Fact>
    Public Sub MicroPythonErasesThenWritesOneImageAt0x1000()
        Using form = ShowForm()
            Dim port = ChoosePort(form)
            form.btnPython.PerformClick()
            form.btnFirmware.PerformClick()
            ' The 64 bytes at 0x10000 must still read 0xFF, so nothing may be written there.
            AssertFlashed(port, (&H1000, Image("Resources", "microPython.bin")), (&H10000, Enumerable.Repeat(CByte(&HFF), 64).ToArray()))
        End Using
    End Sub

    <Fact>
    Public Sub ArduinoAsksForAFileThenWritesTheChosenOneAndCancellingKeepsIt()
        Using form = ShowForm()
            Dim port = ChoosePort(form)
            ' Cancels the file dialog that the Arduino button opens, so no file is chosen yet.
            WhenModal(Sub(dialog) dialog.Close())
            form.btnArduino.PerformClick()
            Assert.Equal("Select Firmware File", CaptionOfMessageFrom(form.btnFirmware))
            Assert.Equal("", form.TextBox1.Text)
            WhenModal(Sub(dialog)
                          ' The file-name box is the editable combo box whose exact type is
                          ' ComboBox, which leaves out subclasses.
                          dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = "example.bin"
                          dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open").PerformClick()
                      End Sub)
            form.btnArduino.PerformClick()
            ' A second cancel must keep the file chosen before, which the flash check then
            ' confirms.
            WhenModal(Sub(dialog) dialog.Close())
            form.btnArduino.PerformClick()
            form.btnFirmware.PerformClick()
            AssertFlashed(port, (&H1000, Image("Resources", "bootloader_dio_40m.bin")), (&H10000, Image("Examples", "example.bin")))
        End Using
    End Sub

    <Fact>
    Public Sub WithNoPortChosenTheMessageShowsAndNothingStarts()
        Using form = ShowForm()
            Assert.Equal("Select Serial Port", CaptionOfMessageFrom(form.btnFirmware))
            ' An empty TextBox1 is taken to mean that no flashing started.
            Assert.Equal("", form.TextBox1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub InstallDriverStartsTheInstaller()
        Using form = ShowForm()
            ' The installer is started relative to the current folder, so it is set to the program
            ' folder first; the test passes if the click throws nothing.
            Environment.CurrentDirectory = Application.StartupPath
            form.Button2.PerformClick()
        End Using
    End Sub
End Class
