' Stand-in for the dongle driver (DogRead), a device that this machine does not have: every read
' answers "no dongle" and leaves Contents as it was, so the program runs as the demo copy.
Public Module Dongle
    Public Const DONGLE_NOT_FOUND As Integer = 1

    Public Function DogRead(ByVal DeviceAddress As Integer, ByVal ByteAddress As Integer, ByRef Contents As String) As Integer
        Return DONGLE_NOT_FOUND
    End Function
End Module
