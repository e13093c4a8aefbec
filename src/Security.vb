' Builds a device-derived numeric ID and a registration key from it on Windows CE. Get_ID asks the
' HAL for the device ID through KernelIoControl, formats part of the reply as hex and turns it
' into a 10-digit string. Key_Required_To_Register calls Get_ID three times, and each call repeats
' the kernel request.
Imports System.Runtime.InteropServices
Public Class Security
    ''' <summary>
    ''' The empty body is supplied by the DllImport binding to coredll.dll.
    ''' </summary>
    <DllImport("coredll.dll", EntryPoint:="KernelIoControl")> _
    Public Shared Function KernelIoControl(ByVal dwIoControlCode As Integer, ByVal lpInBuf As IntPtr, ByVal nInBufSize As Integer, ByVal buf As Byte(), ByVal nOutBufSize As Integer, ByRef lpBytesReturned As Integer) As Integer

    End Function

    Public Shared Function Get_ID() As String
        Const FILE_DEVICE_HAL As Integer = &H101
        Const METHOD_BUFFERED As Integer = 0
        Const FILE_ANY_ACCESS As Integer = 0

        Const NumBytes As Integer = 256
        Dim BytesReturned As Integer = 0

        ' Packs the device type, access, function 21 and method into one code: 0x101 << 16 Or 21
        ' << 2 gives 0x01010054.
        Const IOCTL_HAL_GET_DEVICEID As Integer = ((FILE_DEVICE_HAL) << 16) Or ((FILE_ANY_ACCESS) << 14) Or ((21) << 2) Or (METHOD_BUFFERED)
        Dim buffer As Byte() = New Byte(256) {}


        buffer(0) = 0
        buffer(1) = 1

        'Call the API.

        'Declaration (Above)
        Dim ret As Integer
        ' If the call throws, the exception is shown and parsing still goes on with whatever the
        ' buffer holds.
        Try
            ret = KernelIoControl(IOCTL_HAL_GET_DEVICEID, System.IntPtr.Zero, 0, buffer, NumBytes, BytesReturned)

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.ToString())
        End Try

        ' The reply holds its own layout: Int32 offsets and a size at bytes 4, 12 and 16 point to
        ' fields later in the same buffer.
        Dim PresetIDOffset As Integer = BitConverter.ToInt32(buffer, 4)
        Dim PlatformOffset As Integer = BitConverter.ToInt32(buffer, 12)
        Dim PlatformSize As Integer = BitConverter.ToInt32(buffer, 16)

        Dim IsoGusid As New System.Text.StringBuilder()


        ' The preset ID is printed as fields of 8, 4, 4 and 4 hex digits, and each platform byte
        ' then adds two hex digits.
        IsoGusid.Append(String.Format("{0:X8}-{1:X4}-{2:X4}-{3:X4}-", _
            BitConverter.ToInt32(buffer, PresetIDOffset), _
            BitConverter.ToInt16(buffer, PresetIDOffset + 4), _
            BitConverter.ToInt16(buffer, PresetIDOffset + 6), _
            BitConverter.ToInt16(buffer, PresetIDOffset + 8)))


        For i As Integer = PlatformOffset To PlatformOffset + PlatformSize - 1
            IsoGusid.Append(String.Format("{0:X2}", buffer(i)))
        Next


        Dim MyDevice_iD As String = IsoGusid.ToString()

        ' Dashes and zeros are removed, and letters become digit pairs, so the result holds only
        ' digits.
        MyDevice_iD = Replace(MyDevice_iD, "-", "")
        MyDevice_iD = Replace(MyDevice_iD, "0", "")
        MyDevice_iD = UCase(MyDevice_iD)
        MyDevice_iD = Replace(MyDevice_iD, "A", "12")
        MyDevice_iD = Replace(MyDevice_iD, "B", "24")
        MyDevice_iD = Replace(MyDevice_iD, "C", "63")
        MyDevice_iD = Replace(MyDevice_iD, "D", "71")
        MyDevice_iD = Replace(MyDevice_iD, "E", "56")
        MyDevice_iD = Replace(MyDevice_iD, "F", "18")
        MyDevice_iD = Replace(MyDevice_iD, "G", "76")
        MyDevice_iD = Replace(MyDevice_iD, "H", "762")
        MyDevice_iD = Replace(MyDevice_iD, "I", "45")
        MyDevice_iD = Replace(MyDevice_iD, "J", "15")
        MyDevice_iD = Replace(MyDevice_iD, "K", "1")
        MyDevice_iD = Replace(MyDevice_iD, "L", "2")
        MyDevice_iD = Replace(MyDevice_iD, "M", "3")
        MyDevice_iD = Replace(MyDevice_iD, "N", "4")
        MyDevice_iD = Replace(MyDevice_iD, "O", "5")
        MyDevice_iD = Replace(MyDevice_iD, "P", "6")
        MyDevice_iD = Replace(MyDevice_iD, "Q", "7")
        MyDevice_iD = Replace(MyDevice_iD, "R", "8")
        MyDevice_iD = Replace(MyDevice_iD, "S", "9")
        MyDevice_iD = Replace(MyDevice_iD, "T", "11")
        MyDevice_iD = Replace(MyDevice_iD, "U", "79")
        MyDevice_iD = Replace(MyDevice_iD, "V", "58")
        MyDevice_iD = Replace(MyDevice_iD, "W", "28")
        MyDevice_iD = Replace(MyDevice_iD, "X", "82")
        MyDevice_iD = Replace(MyDevice_iD, "Y", "74")
        MyDevice_iD = Replace(MyDevice_iD, "Z", "631")

        ' Padding makes the string at least 10 characters even if the cleaned ID is empty; for an
        ' empty ID the result is 3727426489.
        MyDevice_iD = "37" & MyDevice_iD & "2742648929332447716293827184"

        MyDevice_iD = Mid(MyDevice_iD, 1, 10)

        Get_ID = MyDevice_iD

    End Function

    Public Shared Function Key_Required_To_Register()
        Dim retValue

        Dim tmp_method As String, tmp_signature As String

        tmp_method = "MLC"

        Select Case tmp_method
            Case "MLC"
                ' The substrings overlap at characters 7 and 8. For the ID 3712345678: 37123 Mod
                ' 173 = 101 (hex 65), 2345 Mod 122 = 27 (1B) and 567 Mod 33 = 6, which gives
                ' C7651B6C.
                tmp_signature = "C7" & Hex(CDbl(Mid(Get_ID, 1, 5)) Mod 173) & Hex(CDbl(Mid(Get_ID, 5, 4)) Mod 122) & Hex(CInt(Mid(Get_ID, 7, 3)) Mod 33) & "C"
        End Select

        retValue = tmp_signature
        Key_Required_To_Register = retValue
    End Function

End Class
