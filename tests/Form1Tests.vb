<Assembly: CollectionBehavior(CollectionBehavior.CollectionPerAssembly)>

Public Class Form1Tests
    <Fact>
    Public Sub OpensWithTitleAndMagicBlocksChosen()
        Using form As New Form1()
            form.Show()
            Application.DoEvents()
            Assert.Equal("Norvania Utility 1.4", form.Text)
            Assert.Equal("MagicBlocks", GetType(Form1).GetField("environment", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(form))
        End Using
    End Sub
End Class

Public Class SerialPortListTests
    ' Delivers a left click to the control the way the windowing system does: a button down and up.
    Private Shared Sub ClickOn(control As Control)
        Dim wndProc = GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim where = New IntPtr((control.Height \ 2) << 16 Or (control.Width - 5))
        For Each msg In {&H201, &H202}
            wndProc.Invoke(control, {Message.Create(control.Handle, msg, New IntPtr(1), where)})
        Next
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub ClickListsTheMachinesPortsOnce()
        Using form As New Form1()
            form.Show()
            Dim ports = IO.Ports.SerialPort.GetPortNames()
            Assert.NotEmpty(ports)
            ClickOn(form.ComboBox1)
            ClickOn(form.ComboBox1)
            Assert.Equal(ports, form.ComboBox1.Items.Cast(Of String)())
        End Using
    End Sub
End Class
