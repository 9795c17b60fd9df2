' Stand-in for the Modbus library's serial master interface. No Modbus package is served, and
' Em12Cfg only declares a field of this type, so the interface is empty.
Namespace Modbus.Device
    Public Interface IModbusSerialMaster
    End Interface
End Namespace
