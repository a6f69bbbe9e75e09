''' <summary>
''' Main makes one pass through the board calls and prints each call's return code. It opens device
''' 0, sets the regulator voltage and reads it back, then writes registers 1 and 2 and reads them
''' back. Last, it sets port B's direction, drives ports B and A, and closes.
''' </summary>
Module Program
    Const Id As Byte = &H7C

    Sub Main()
        Dim value As Byte
        Console.WriteLine("open: " & USBDeviceDetect(0))
        Console.WriteLine("set voltage 33: " & SetRegVoltage(33))
        Console.WriteLine("voltage: " & GetRegVoltage(0))
        Console.WriteLine("write reg 1 = 42: " & WriteToDevice(0, 1, 42, 0, Id))
        Console.WriteLine("write reg 2 = 21: " & WriteToDevice(0, 2, 21, 0, Id))
        ' The operands are evaluated left to right, so ReadFromDevice fills value before it is
        ' printed. The same byte is reused for register 2 on the next line.
        Console.WriteLine("read reg 1: " & ReadFromDevice(0, 1, value, 0, Id) & ", " & value)
        Console.WriteLine("read reg 2: " & ReadFromDevice(0, 2, value, 0, Id) & ", " & value)
        Console.WriteLine("port B config: " & WriteToPortBConfig(&HF0))
        Console.WriteLine("port B: " & WriteToPortB(5))
        Console.WriteLine("port A: " & WriteToPortA(&H3C))
        Console.WriteLine("close: " & USBCloseDevice())
    End Sub
End Module
