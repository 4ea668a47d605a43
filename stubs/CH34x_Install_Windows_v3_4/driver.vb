' Stand-in for the CH34x USB-serial driver installer, for running the program off Windows: Linux
' has this driver (ch341) built in, so there is nothing to install.
Module Driver
    Sub Main()
        Console.WriteLine("CH34x driver installer stand-in: Linux has the CH340/CH341 USB-serial driver built in; nothing to install.")
    End Sub
End Module
