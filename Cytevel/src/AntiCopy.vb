''' <summary>
''' Reads a drive's volume serial number through the Win32 volume-information call, makes it
''' non-negative, and GetCode turns its decimal digits into a code string. A public ProgamLock value
''' holds a fixed 15-character code and a counter.
''' </summary>
Module AntiCopy
    Declare Function GetVolumeSerialNumber Lib "kernel32" Alias "GetVolumeInformationA" (ByVal lpRootPathName As String, ByVal lpVolumeNameBuffer As Integer, ByVal nVolumeNameSize As Integer, ByRef lpVolumeSerialNumber As Integer, ByVal lpMaximumComponentLength As Integer, ByVal lpFileSystemFlags As Integer, ByVal lpFileSystemNameBuffer As Integer, ByVal nFileSystemNameSize As Integer) As Integer
    Function VolumeSerial(ByRef DriveLetter) As Integer
        Dim VolSerNum As Integer
        GetVolumeSerialNumber(UCase(DriveLetter) & ":\", 0, 0, VolSerNum, 0, 0, 0, 0)
        If VolSerNum < 0 Then VolSerNum = -1 * VolSerNum
        VolumeSerial = VolSerNum
    End Function
    Public Function GetCode(ByRef Drive As String) As String
        Dim i As Byte
        Dim Serial As String
        Dim out As String
        out = ""
        ' Str puts a leading space before a non-negative number, so the loop starts at 2. Each
        ' nonzero digit d becomes 10 - d and zeros stay, prepended so the order reverses: 123
        ' gives " 123", then "9", "89", "789".
        Serial = Str(VolumeSerial(Drive))
        Trim(Serial)
        For i = 2 To Len(Serial)
            If Mid(Serial, i, 1) = "0" Then
                out = Mid(Serial, i, 1) & out
            Else
                out = (10 - Val(Mid(Serial, i, 1))) & out
            End If
        Next
        GetCode = out
    End Function
    Public UnlockCode As ProgamLock
    Public Structure ProgamLock
        <VBFixedString(15), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=15)> _
        Public Code() As Char
        Dim Counter As Integer
    End Structure
End Module
