' One class: the stand-in's state is shared, and xunit runs a class's tests one after another.
Public Class USB_FUNCTIONS_Tests
    Const Id As Byte = &H7C

    <Fact>
    Public Sub BoardMustBeOpen()
        ' Closing first shows that a write fails with ERROR_USBIO while no device is open, and
        ' succeeds once device 0 is reopened.
        Assert.Equal(ERROR_OK, USBCloseDevice())
        Assert.Equal(ERROR_USBIO, WriteToDevice(0, 1, 2, 0, Id))
        Assert.Equal(ERROR_OK, USBDeviceDetect(0))
        Assert.Equal(ERROR_OK, WriteToDevice(0, 1, 2, 0, Id))
    End Sub

    <Fact>
    Public Sub RegistersReadBack()
        Dim value As Byte
        ' Each test opens device 0 itself, so it does not depend on which test ran before it.
        USBDeviceDetect(0)
        WriteToDevice(0, 1, &H2A, 0, Id)
        WriteToDevice(0, 2, &H15, 0, Id)
        Assert.Equal(ERROR_OK, ReadFromDevice(0, 1, value, 0, Id))
        ' &H2A is 42 and &H15 is 21, the same values the example program writes.
        Assert.Equal(&H2A, value)
        ReadFromDevice(0, 2, value, 0, Id)
        Assert.Equal(&H15, value)
    End Sub

    <Fact>
    Public Sub RegulatorKeepsVoltage()
        USBDeviceDetect(0)
        Assert.Equal(ERROR_OK, SetRegVoltage(33))
        ' GetRegVoltage returns the voltage itself rather than an error code, so it is compared
        ' with 33 directly.
        Assert.Equal(33, GetRegVoltage(0))
    End Sub

    <Fact>
    Public Sub PortsAreDriven()
        USBDeviceDetect(0)
        Assert.Equal(ERROR_OK, WriteToPortBConfig(&HF0))
        Assert.Equal(ERROR_OK, WriteToPortB(&H5))
        Assert.Equal(ERROR_OK, WriteToPortA(&H3C))
    End Sub
End Class
