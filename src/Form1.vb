''' <summary>
''' Runs a native inspect call on a fixed ten-byte buffer through a 32-bit or a 64-bit library and
''' shows the returned ID and key. Both buttons pass the same buffer and fill the shared Id and Key
''' fields. The 32-bit path passes the first byte by reference, and the 64-bit path passes the
''' pinned array's address.
''' </summary>
Public Class Form1
    Private Const TELMEVIA_OK As Integer = 0

    Private Data() As Byte = {&HB9, &H38, &H5B, &HD, &H59, &HEC, &H65, &H5, &H62, &H38}

    Private Id, Key, Result As Integer

    ''' <summary>
    ''' Pins Data so the garbage collector cannot move it while native code reads it through ptr.
    ''' </summary>
    Private h As System.Runtime.InteropServices.GCHandle = System.Runtime.InteropServices.GCHandle.Alloc(Data, System.Runtime.InteropServices.GCHandleType.Pinned)
    Private ptr As IntPtr = System.Runtime.InteropServices.Marshal.UnsafeAddrOfPinnedArrayElement(Data, 0)

    Private Declare Ansi Function telmevia_inspect_32 Lib "h-ittsdk.dll" Alias "telmevia_inspect" (ByRef Bytes As Byte, ByRef id As Integer, ByRef key_code As Integer) As Integer
    Private Declare Ansi Function telmevia_inspect_64 Lib "h-ittsdk_m64.dll" Alias "telmevia_inspect" (Bytes As IntPtr, ByRef id As Integer, ByRef key_code As Integer) As Integer

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' IntPtr size in bytes times eight gives the bitness, so 8 bytes shows 64.
        Label1.Text = String.Format("Current environment: {0}-bit", System.Runtime.InteropServices.Marshal.SizeOf(GetType(IntPtr)) * 8)
    End Sub

    Private Sub Test32bit_Click(sender As Object, e As EventArgs) Handles Test32bit.Click
        Try
            ' Only a return of zero counts as success.
            If telmevia_inspect_32(Data(0), Id, Key) = TELMEVIA_OK Then
                MsgBox(String.Format("Success! ID={0,0}, Key={1,0}", Id, Key), vbOKOnly, "Testing 32-bit")
            Else
                MsgBox("Failed converting data", vbOKOnly, "Testing 32-bit")
            End If
        Catch
            ' The bare Catch reports any exception, including a library built for the other
            ' bitness, as a load failure.
            MsgBox("Failed loading h-ittsdk.dll", vbOKOnly, "Testing 32-bit")
        End Try
    End Sub

    Private Sub Test64bit_Click(sender As Object, e As EventArgs) Handles Test64bit.Click
        Try
            If telmevia_inspect_64(ptr, Id, Key) = TELMEVIA_OK Then
                MsgBox(String.Format("Success! ID={0,0}, Key={1,0}", Id, Key), vbOKOnly, "Testing 64-bit")
            Else
                MsgBox("Failed converting data", vbOKOnly, "Testing 64-bit")
            End If
        Catch
            MsgBox("Failed loading h-ittsdk_m64.dll", vbOKOnly, "Testing 64-bit")
        End Try
    End Sub

End Class
