' Wraps a native hardware-key library. A device is found by index, its two stored key halves are
' read or supplied, and every later operation first runs E_Dec_6 with those halves. It then pushes
' a few byte values through CalculateEx_2 and mixes the returned bytes with local XORs and one-bit
' rotations. Ini or Ini_2 must run before the other methods, because they set the shared KeyPath,
' E_Hkey and E_Lkey fields that every later native call receives. Native status codes land in
' LastError, which YGetLastError reads back.
Imports System.Runtime.InteropServices

Public Class SoftKey

    Const STARTPOS As Short = 0


    ''' <summary>
    ''' Holds the status of the most recent native call, where 0 means success. The compare methods
    ''' set it to -3 when the operator string is not "&gt;", "&lt;" or "=".
    ''' </summary>
    Public LastError As Integer
    
    ''' <summary>
    ''' Device path from FindPort, with trailing NULs removed. It is passed as the KeyPah argument
    ''' of every native call, so it must point at the device chosen by Ini or Ini_2.
    ''' </summary>
    Public KeyPath As String

    ''' <summary>
    ''' High and low key halves, each as eight hex digits. F_ReadKey fills them from device
    ''' addresses 3..0 and 7..4, and Ini_2 takes them from the caller. Every E_Dec_6 call reads
    ''' them.
    ''' </summary>
    Public E_Hkey As String

    Public E_Lkey As String


    ''' <summary>
    ''' Each declaration binds an export with cdecl and ANSI strings. A ByRef Byte parameter
    ''' receives the address of the argument, so callers pass the first element of an array (a(0),
    ''' InData(0)) and the native code works on the buffer that follows.
    ''' </summary>
    <DllImport("my3l_ex.dll", EntryPoint:="FindPort_3", CharSet:=CharSet.Ansi, CallingConvention:=CallingConvention.Cdecl)>
    Public Shared Function FindPort_3(ByVal filename As String, ByVal pos As Integer, ByRef OutPath As Byte) As Integer
    End Function
    <DllImport("my3l_ex.dll", EntryPoint:="FindPort_4", CharSet:=CharSet.Ansi, CallingConvention:=CallingConvention.Cdecl)>
    Public Shared Function FindPort_4(ByVal filename As String, ByVal pos As Integer, ByVal HKey As String, ByVal LKey As String, ByRef OutPath As Byte) As Integer
    End Function
    <DllImport("my3l_ex.dll", EntryPoint:="Cal_2", CharSet:=CharSet.Ansi, CallingConvention:=CallingConvention.Cdecl)>
    Public Shared Function Cal_2(ByVal filename As String, ByVal start As Integer, ByVal vlen As Integer, ByRef ele1 As Byte, ByRef ele2 As Byte, ByRef ele3 As Byte, ByRef ele4 As Byte, ByVal KeyPah As String, ByVal cycle As Integer) As Integer
    End Function
    <DllImport("my3l_ex.dll", EntryPoint:="GetIDVersionEx", CharSet:=CharSet.Ansi, CallingConvention:=CallingConvention.Cdecl)>
    Public Shared Function GetIDVersionEx(ByRef ID As Integer, ByRef version As Integer, ByVal KeyPah As String) As Integer
    End Function
    <DllImport("my3l_ex.dll", EntryPoint:="GetVersion_2", CharSet:=CharSet.Ansi, CallingConvention:=CallingConvention.Cdecl)>
    Public Shared Function GetVersion_2(ByRef VersionEx As Integer, ByVal KeyPah As String) As Integer
    End Function
    <DllImport("my3l_ex.dll", EntryPoint:="YReadEx", CharSet:=CharSet.Ansi, CallingConvention:=CallingConvention.Cdecl)>
    Public Shared Function YReadEx(ByVal Address As Integer, ByRef OutData As Byte, ByVal KeyPah As String) As Integer
    End Function
    <DllImport("my3l_ex.dll", EntryPoint:="YWriteEx", CharSet:=CharSet.Ansi, CallingConvention:=CallingConvention.Cdecl)>
    Public Shared Function YWriteEx(ByVal InData As Byte, ByVal Address As Integer, ByVal KeyPah As String) As Integer
    End Function
    <DllImport("my3l_ex.dll", EntryPoint:="ReadString", CharSet:=CharSet.Ansi, CallingConvention:=CallingConvention.Cdecl)>
    Public Shared Function ReadString(ByVal OutString As String, ByVal Address As Integer, ByVal vlen As Integer, ByVal KeyPah As String) As Integer
    End Function
    <DllImport("my3l_ex.dll", EntryPoint:="WriteString", CharSet:=CharSet.Ansi, CallingConvention:=CallingConvention.Cdecl)>
    Public Shared Function WriteString(ByVal InString As String, ByVal Address As Integer, ByVal KeyPah As String) As Integer
    End Function
    ''' <summary>
    ''' Ini and Ini_2 call this with an increasing device index and a 261-byte buffer, and treat any
    ''' nonzero return as the end of enumeration.
    ''' </summary>
    <DllImport("my3l_ex.dll", EntryPoint:="FindPort", CharSet:=CharSet.Ansi, CallingConvention:=CallingConvention.Cdecl)>
    Public Shared Function FindPort(ByVal pos As Integer, ByRef OutPath As Byte) As Integer
    End Function
    <DllImport("my3l_ex.dll", EntryPoint:="E_Dec_6", CharSet:=CharSet.Ansi, CallingConvention:=CallingConvention.Cdecl)>
    Public Shared Function E_Dec_6(ByVal HKey As String, ByVal LKey As String, ByRef array_ele2 As Byte, ByRef out_array As Byte, ByVal KeyPah As String) As Integer
    End Function
    ''' <summary>
    ''' The four ele arguments are Byte but callers pass Integer variables. Visual Basic converts
    ''' each one to Byte on the way in and copies it back on return, so inputs must be 0..255
    ''' (otherwise OverflowException under default checking), and outputs come back as 0..255. That
    ''' range lets the callers' rotate expressions work.
    ''' </summary>
    <DllImport("my3l_ex.dll", EntryPoint:="CalculateEx_2", CharSet:=CharSet.Ansi, CallingConvention:=CallingConvention.Cdecl)>
    Public Shared Function CalculateEx_2(ByRef array_ele As Byte, ByRef ele1 As Byte, ByRef ele2 As Byte, ByRef ele3 As Byte, ByRef ele4 As Byte, ByVal KeyPah As String, ByVal mylen As Integer, ByVal cycle As Integer) As Integer
    End Function


    ''' <summary>
    ''' Decodes with the process default encoding and strips trailing NUL characters. This turns a
    ''' zero-filled native path buffer into a plain string.
    ''' </summary>
    Public Function ByteConvertString(ByVal buffer As Byte()) As [String]
        Return System.Text.Encoding.Default.GetString(buffer).TrimEnd(New Char(1) {Chr(0), Chr(0)})
    End Function

    ''' <summary>
    ''' Strings whose encoded form is longer than 50 bytes return False without touching the buffer.
    ''' Otherwise the bytes are copied to buffer starting at index 0, and the caller must size
    ''' buffer to hold them.
    ''' </summary>
    Public Function StringConvertByte(ByVal buffer As Byte(), ByVal InS As [String]) As [Boolean]
        Try
            Dim bs As Byte() = System.Text.Encoding.Default.GetBytes(InS)
            If bs.Length > 50 Then
                Return False
            End If
            Dim i As Integer = 1
            For i = 1 To bs.Length Step 1
                buffer(i - 1) = bs(i - 1)
            Next
        Catch ex As Exception
            Return True
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Builds E_Hkey from device bytes 0..3 and E_Lkey from bytes 4..7, prepending each byte as two
    ''' hex digits so the highest address ends up first. For example, bytes 12, 34, 56, 78 (hex) at
    ''' addresses 0..3 give "78563412".
    ''' </summary>
    Public Function F_ReadKey() As Boolean
        E_Hkey = ""
        E_Lkey = ""
        Dim E_i As Integer = 0
        Dim OutData As Byte
        Dim Address As Integer
        For Address = 0 + E_i To 3
            ' The read address comes from E_i, not from the loop variable, and E_i advances only
            ' on success. The first failed read returns False and leaves the key strings partly
            ' built.
            If YReadEx(0 + E_i, OutData, KeyPath) = 0 Then
                ' Hex gives a single digit for values below 16, so those values get a leading zero
                ' to keep each byte at two characters.
                If Len(Hex(OutData)) > 1 Then
                    E_Hkey = Hex(OutData) + E_Hkey
                Else
                    E_Hkey = "0" + Hex(OutData) + E_Hkey
                End If
                E_i = E_i + 1
            Else
                Return False
            End If
        Next
        E_i = 4
        For Address = 0 + E_i To 7
            If YReadEx(0 + E_i, OutData, KeyPath) = 0 Then
                If Len(Hex(OutData)) > 1 Then
                    E_Lkey = Hex(OutData) + E_Lkey
                Else
                    E_Lkey = "0" + Hex(OutData) + E_Lkey
                End If
                E_i = E_i + 1
            Else
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Writes the inverse of F_ReadKey's layout. Hex pair k of HKey goes to address 3-k and pair k
    ''' of LKey to address 7-k, so "78563412" stores 78 at address 3 down to 12 at address 0 and
    ''' reads back unchanged. Each key needs at least eight hex digits, or Substring or
    ''' Convert.ToByte throws.
    ''' </summary>
    Public Function SaveAuth(ByVal HKey As String, ByVal LKey As String) As Integer

        Dim myHkey(4) As Byte, myLkey(4) As Byte
        Dim Address As Short
        For Address = 0 To 3
            myHkey(Address) = Convert.ToByte(HKey.Substring(Address * 2, 2), 16)
            ' The status returned by YWriteEx is discarded, so a failed write is not reported
            ' here.
            YWriteEx(myHkey(Address), 4 - Address - 1, KeyPath)
        Next
        For Address = 0 To 3
            myHkey(Address) = Convert.ToByte(LKey.Substring(Address * 2, 2), 16)
            YWriteEx(myHkey(Address), 8 - Address - 1, KeyPath)
        Next
    End Function

    Public Function YGetLastError() As Integer
        YGetLastError = LastError
    End Function

    ''' <summary>
    ''' Walks the attached devices in index order and stops at the first one whose check yields 123
    ''' in all four outputs, leaving KeyPath, E_Hkey and E_Lkey set for it. If enumeration or any
    ''' step fails, the loop ends and both key fields become "0".
    ''' </summary>
    Public Sub Ini()
        Dim Adress1, Adress2, Adress3, Adress4, Adress5 As Integer
        ' Declaring (16) gives 17 zeroed elements, indices 0..16. KeyHead is passed through its
        ' first element, so E_Dec_6 sees the whole array.
        Dim KeyHead(16) As Byte
        Dim temp3(16) As Byte
        KeyHead(0) = &H0
        KeyHead(1) = &H0
        KeyHead(2) = &H0
        KeyHead(3) = &H0
        KeyHead(4) = &H0
        KeyHead(5) = &H0
        KeyHead(6) = &H0
        KeyHead(7) = &H0
        KeyHead(8) = &H0
        KeyHead(9) = &H0
        KeyHead(10) = &H0
        KeyHead(11) = &H0
        KeyHead(12) = &H0
        KeyHead(13) = &H0
        KeyHead(14) = &H0
        KeyHead(15) = &H0

        LastError = 0
        Dim a As Byte() = New Byte(260) {}

        While LastError = 0
            ' Adress5 is the device index, starting at 0. The path is copied into KeyPath before
            ' the status check, so a failed lookup still overwrites KeyPath.
            LastError = FindPort(Adress5, a(0))
            KeyPath = ByteConvertString(a)
            If LastError <> 0 Then Exit While
            Adress5 = Adress5 + 1

            ' Read Original Key
            If False = F_ReadKey() Then Exit While
            ' Description Key Value

            LastError = E_Dec_6(E_Hkey, E_Lkey, KeyHead(0), temp3(0), KeyPath)
            If LastError <> 0 Then Exit While

            ' The status of this call is not tested before the 123 check. A nonzero status ends
            ' the loop through the While condition, but only after the check. The four outputs
            ' carry over into the next iteration as the next inputs.
            LastError = CalculateEx_2(temp3(0), Adress1, Adress2, Adress3, Adress4, KeyPath, 16, 2000)

            If Adress1 = 123 And Adress2 = 123 And Adress3 = 123 And Adress4 = 123 Then
                Return
            End If
        End While

        E_Hkey = "0"
        E_Lkey = "0"
    End Sub

    ''' <summary>
    ''' Same device search as Ini, but the key halves come from the caller instead of device memory.
    ''' On failure they are left as supplied rather than reset to "0".
    ''' </summary>
    Public Sub Ini_2(ByVal HKey As String, ByVal LKey As String)
        Dim Adress1, Adress2, Adress3, Adress4, Adress5 As Integer
        Dim KeyHead(16) As Byte
        Dim temp3(16) As Byte
        KeyHead(0) = &H0
        KeyHead(1) = &H0
        KeyHead(2) = &H0
        KeyHead(3) = &H0
        KeyHead(4) = &H0
        KeyHead(5) = &H0
        KeyHead(6) = &H0
        KeyHead(7) = &H0
        KeyHead(8) = &H0
        KeyHead(9) = &H0
        KeyHead(10) = &H0
        KeyHead(11) = &H0
        KeyHead(12) = &H0
        KeyHead(13) = &H0
        KeyHead(14) = &H0
        KeyHead(15) = &H0

        LastError = 0

        Dim a As Byte() = New Byte(260) {}

        E_Hkey = HKey
        E_Lkey = LKey

        While LastError = 0
            LastError = FindPort(Adress5, a(0))
            KeyPath = ByteConvertString(a)
            If LastError <> 0 Then Exit While
            Adress5 = Adress5 + 1

            ' Description Key Value

            LastError = E_Dec_6(E_Hkey, E_Lkey, KeyHead(0), temp3(0), KeyPath)
            If LastError <> 0 Then Exit While

            LastError = CalculateEx_2(temp3(0), Adress1, Adress2, Adress3, Adress4, KeyPath, 16, 2000)

            If Adress1 = 123 And Adress2 = 123 And Adress3 = 123 And Adress4 = 123 Then
                Return
            End If
        End While
    End Sub

    ''' <summary>
    ''' Runs only the first character of each string through CalculateEx_2, rebuilds that character
    ''' from the mixed low and high bytes, and returns the two strings joined. If either string is
    ''' empty, the strings are joined unchanged. If either native call fails, the function returns
    ''' Nothing.
    ''' </summary>
    Public Function Ystrcat(ByVal s1 As String, ByVal s2 As String) As String
        Dim InData(16) As Byte
        Dim KeyHead(16) As Byte

        KeyHead(0) = &H0
        KeyHead(1) = &H0
        KeyHead(2) = &H0
        KeyHead(3) = &H0
        KeyHead(4) = &H0
        KeyHead(5) = &H0
        KeyHead(6) = &H0
        KeyHead(7) = &H0
        KeyHead(8) = &H0
        KeyHead(9) = &H0
        KeyHead(10) = &H0
        KeyHead(11) = &H0
        KeyHead(12) = &H0
        KeyHead(13) = &H0
        KeyHead(14) = &H0
        KeyHead(15) = &H0


        LastError = E_Dec_6(E_Hkey, E_Lkey, KeyHead(0), InData(0), KeyPath)

        If LastError <> 0 Then
            Exit Function
        End If
    
        If Len(s1) > 0 And Len(s2) > 0 Then
            Dim s_1, s_2 As Integer
            Dim adr1 As Integer
            Dim adr2 As Integer
            Dim adr3 As Integer
            Dim adr4 As Integer
            Dim r As Integer
            Dim stemp1, stemp2 As String
            Dim e As Long
            ' Asc gives the character code. Masking with &HFF takes the low byte, and the &HFF00
            ' part divided by &H100 takes the high byte. For "A" (65) this gives s_1 = 65 and adr1
            ' = 0.
            s_1 = Asc(s1) And &HFF
            adr1 = (Asc(s1) And &HFF00) / &H100

            stemp1 = Mid(s1, 2, Len(s1) - 1)

            s_2 = Asc(s2) And &HFF
            adr2 = (Asc(s2) And &HFF00) / &H100
            stemp2 = Mid(s2, 2, Len(s2) - 1)

            LastError = CalculateEx_2(InData(0), s_1, adr1, s_2, adr2, KeyPath, 16, 2000)
            adr2 = adr2 Xor s_2
            s_1 = s_1 Xor adr1
            adr1 = adr1 Xor adr2
            s_2 = s_2 Xor s_1
            ' The expression (x * 2 Or x \ &H80) Mod &H100 rotates a byte left by one bit. For
            ' example, &H81 becomes &H103 and then, after Mod, 3.
            adr2 = (adr2 * 2 Or adr2 \ &H80) Mod &H100
            adr2 = adr2 Xor adr1
            adr2 = (adr2 * 2 Or adr2 \ &H80) Mod &H100
            s_2 = (s_2 * 2 Or s_2 \ &H80) Mod &H100

            If LastError <> 0 Then
                Exit Function
            End If
            e = adr1
            e = e * &H100
            ' The new first character is rebuilt from the low byte in s_1 and the high byte in
            ' adr1, shifted up by &H100. The rest of the original string is kept.
            s1 = Chr(s_1 Or e) + stemp1
            e = adr2
            e = e * &H100
            s2 = Chr(s_2 Or e) + stemp2

        End If
        Ystrcat = s1 + s2

    End Function

    ''' <summary>
    ''' Transforms the first character of both strings in the same way as Ystrcat, then compares the
    ''' results using the operator in exp. String ordering follows the project's Option Compare
    ''' setting.
    ''' </summary>
    Public Function YCompareString(ByVal s1 As String, ByVal s2 As String, ByVal exp As String) As Boolean
        Dim s_1, s_2, adr1, adr2, r As Integer
        Dim stemp1, stemp2 As String
        Dim e As Long

        Dim InData(16) As Byte
        Dim KeyHead(16) As Byte

        KeyHead(0) = &H0
        KeyHead(1) = &H0
        KeyHead(2) = &H0
        KeyHead(3) = &H0
        KeyHead(4) = &H0
        KeyHead(5) = &H0
        KeyHead(6) = &H0
        KeyHead(7) = &H0
        KeyHead(8) = &H0
        KeyHead(9) = &H0
        KeyHead(10) = &H0
        KeyHead(11) = &H0
        KeyHead(12) = &H0
        KeyHead(13) = &H0
        KeyHead(14) = &H0
        KeyHead(15) = &H0


        LastError = E_Dec_6(E_Hkey, E_Lkey, KeyHead(0), InData(0), KeyPath)

        If LastError <> 0 Then
            Return False
        End If
    

        If Len(s1) > 0 And Len(s2) > 0 Then
            s_1 = Asc(s1) And &HFF
            r = (Asc(s1) And &HFF00) / &H100
            stemp1 = Mid(s1, 2, Len(s1) - 1)
            s_2 = Asc(s2) And &HFF
            adr2 = (Asc(s2) And &HFF00) / &H100
            stemp2 = Mid(s2, 2, Len(s2) - 1)
            LastError = CalculateEx_2(InData(0), s_1, r, s_2, adr2, KeyPath, 16, 2000)
            r = r Xor s_2
            s_2 = s_2 Xor adr2
            r = (r * 2 Or r \ &H80) Mod &H100
            s_2 = s_2 Xor r
            s_2 = (s_2 * 2 Or s_2 \ &H80) Mod &H100
            s_1 = s_1 Xor s_2
            adr2 = adr2 Xor s_2
            r = r Xor adr2
            If LastError <> 0 Then
                Return False
            End If
            e = r
            e = e * &H100
            s1 = Chr(s_1 Or e) + stemp1
            e = adr2
            e = e * &H100
            s2 = Chr(s_2 Or e) + stemp2

        End If
        ' Presetting -3 means an operator string other than ">", "<" or "=" leaves LastError at -3
        ' and returns the Boolean default, False.
        LastError = -3
        If exp = ">" Then
            YCompareString = (s1 > s2)
            LastError = 0
        End If
        If exp = "<" Then
            YCompareString = (s1 < s2)
            LastError = 0
        End If
        If exp = "=" Then
            YCompareString = (s1 = s2)
            LastError = 0
        End If

    End Function
    ''' <summary>
    ''' Transforms only the first character of s1, using c and d as extra CalculateEx_2 outputs that
    ''' feed the mix. An empty s1 comes back unchanged, and any native failure returns Nothing.
    ''' </summary>
    Public Function Ystrcpy(ByVal s1 As String) As String
        Dim adr1, adr2, r, c As Integer
        Dim stemp1 As String
        Dim e As Long
        Dim d As Integer
        Dim InData(16) As Byte
        Dim KeyHead(16) As Byte

        KeyHead(0) = &H0
        KeyHead(1) = &H0
        KeyHead(2) = &H0
        KeyHead(3) = &H0
        KeyHead(4) = &H0
        KeyHead(5) = &H0
        KeyHead(6) = &H0
        KeyHead(7) = &H0
        KeyHead(8) = &H0
        KeyHead(9) = &H0
        KeyHead(10) = &H0
        KeyHead(11) = &H0
        KeyHead(12) = &H0
        KeyHead(13) = &H0
        KeyHead(14) = &H0
        KeyHead(15) = &H0


        LastError = E_Dec_6(E_Hkey, E_Lkey, KeyHead(0), InData(0), KeyPath)

        If LastError <> 0 Then
            Exit Function
        End If
     
        If Len(s1) > 0 Then
            r = Asc(s1) And &HFF
            adr1 = (Asc(s1) And &HFF00) / &H100
            stemp1 = Mid(s1, 2, Len(s1) - 1)
            LastError = CalculateEx_2(InData(0), r, adr1, c, d, KeyPath, 16, 2000)
            d = (d * 2 Or d \ &H80) Mod &H100

            r = r Xor 229
            d = d Xor 5
            d = d Xor &HEB

            ' The expression (x * 128 Or x \ 2) Mod &H100 rotates a byte right by one bit. For
            ' example, &H81 becomes &HC0.
            c = (c * 128 Or c \ 2) Mod &H100
            r = r Xor adr1
            r = r Xor d
            c = c Xor d

            If LastError <> 0 Then
                Exit Function
            End If
            e = adr1
            e = e * &H100
            s1 = Chr(r Or e) + stemp1
        End If
        Ystrcpy = s1

    End Function

    ''' <summary>
    ''' Replaces only the low byte of the magnitude of a with a value from CalculateEx_2, then
    ''' restores the sign. For a = -1000, the magnitude is 1000, e is 232 and a becomes 768, so the
    ''' result is -(768 + transformed e). The call fails and returns 0 when E_Dec_6 or CalculateEx_2
    ''' fails.
    ''' </summary>
    Public Function YSetValue(ByVal a As Long) As Long
        Dim b, c, d As Integer
        Dim bNegative As Boolean
        Dim e As Integer
        Dim InData(16) As Byte
        Dim KeyHead(16) As Byte

        KeyHead(0) = &H0
        KeyHead(1) = &H0
        KeyHead(2) = &H0
        KeyHead(3) = &H0
        KeyHead(4) = &H0
        KeyHead(5) = &H0
        KeyHead(6) = &H0
        KeyHead(7) = &H0
        KeyHead(8) = &H0
        KeyHead(9) = &H0
        KeyHead(10) = &H0
        KeyHead(11) = &H0
        KeyHead(12) = &H0
        KeyHead(13) = &H0
        KeyHead(14) = &H0
        KeyHead(15) = &H0


        LastError = E_Dec_6(E_Hkey, E_Lkey, KeyHead(0), InData(0), KeyPath)

        If LastError <> 0 Then
            Return 0
        End If
       

        bNegative = False
        If a < 0 Then
            a = a * -1
            bNegative = True
        End If

        ' This is a Mod 256 written with integer division. The line below then clears the low byte
        ' from a, so e and a can be added back without overlap.
        e = CInt(a - (a \ &H100) * &H100)
        a = a - e
        ' Rnd yields a value in [0, 1), so each of these is a random byte 0..255. Without
        ' Randomize elsewhere, the sequence repeats on every run.
        b = CInt(Int(Rnd() * 2 ^ 8))
        c = CInt(Int(Rnd() * 2 ^ 8))
        d = CInt(Int(Rnd() * 2 ^ 8))
        LastError = CalculateEx_2(InData(0), e, b, c, d, KeyPath, 16, 2000)
        c = (c * 2 Or c \ &H80) Mod &H100
        c = (c * 2 Or c \ &H80) Mod &H100
        c = CInt(c Xor b)
        e = (e * 128 Or e \ 2) Mod &H100
        b = CInt(b Xor d)
        b = CInt(b Xor c)
        d = CInt(d Xor e)
        c = CInt(c Xor e)

        If LastError <> 0 Then
            Return 0
        End If

        If bNegative = True Then
            YSetValue = -(e + a)
        Else
            YSetValue = (e + a)
        End If
    End Function

    ''' <summary>
    ''' Splits p1 into four bytes, passes them through CalculateEx_2, rebuilds p1 from the mixed
    ''' bytes and compares it with the untouched p2. The split assumes 0 &lt;= p1 &lt;=
    ''' &amp;HFFFFFFFF; for example, &amp;H01020304 gives adr1 = 4, adr2 = 3, adr3 = 2 and adr4 = 1.
    ''' </summary>
    Public Function Ycompare(ByVal p1 As Long, ByVal p2 As Long, ByVal exp As String) As Boolean
        Dim adr1, adr2, adr3, adr4 As Integer
        Dim r1, r2, r3, r4 As Long
        Dim r As Integer

        Dim InData(16) As Byte
        Dim KeyHead(16) As Byte

        KeyHead(0) = &H0
        KeyHead(1) = &H0
        KeyHead(2) = &H0
        KeyHead(3) = &H0
        KeyHead(4) = &H0
        KeyHead(5) = &H0
        KeyHead(6) = &H0
        KeyHead(7) = &H0
        KeyHead(8) = &H0
        KeyHead(9) = &H0
        KeyHead(10) = &H0
        KeyHead(11) = &H0
        KeyHead(12) = &H0
        KeyHead(13) = &H0
        KeyHead(14) = &H0
        KeyHead(15) = &H0


        LastError = E_Dec_6(E_Hkey, E_Lkey, KeyHead(0), InData(0), KeyPath)

        If LastError <> 0 Then
            Return False
        End If
     

        adr1 = p1 Mod &H100
        adr2 = (p1 \ &H100) Mod &H100
        adr3 = (p1 \ &H10000) Mod &H100
        adr4 = (p1 \ &H1000000) Mod &H100
        LastError = CalculateEx_2(InData(0), adr1, adr2, adr3, adr4, KeyPath, 16, 2000)
        adr1 = (adr1 * 2 Or adr1 \ &H80) Mod &H100
        adr3 = (adr3 * 2 Or adr3 \ &H80) Mod &H100
        adr1 = (adr1 * 128 Or adr1 \ 2) Mod &H100
        adr1 = adr1 Xor adr3
        adr4 = adr4 Xor adr1
        adr3 = (adr3 * 128 Or adr3 \ 2) Mod &H100
        adr1 = adr1 Xor adr2
        adr4 = adr4 Xor adr1
        r1 = adr1
        r2 = adr2
        r3 = adr3
        r4 = adr4
        ' The bytes are reassembled in the same order they were split, adr1 lowest and adr4
        ' highest. Using Long keeps r4 * &H1000000 from overflowing.
        p1 = r1 Or (r2 * &H100) Or (r3 * &H10000) Or (r4 * _
                                                                &H1000000)
        LastError = -3
        If exp = ">" Then
            Ycompare = (p1 > p2)
            LastError = 0
        End If
        If exp = "<" Then
            Ycompare = (p1 < p2)
            LastError = 0

        End If
        If exp = "=" Then
            Ycompare = (p1 = p2)
            LastError = 0

        End If
    End Function

    ''' <summary>
    ''' Sends four random bytes to the device, keeps copies of them, and computes the expected reply
    ''' locally from those copies. It returns True only if all four values that CalculateEx_2 writes
    ''' back match, and returns False on any native failure.
    ''' </summary>
    Public Function CheckKey() As Boolean
        Dim TempData As Integer
        Dim a1, a2, a3, a4, c As Integer
        Dim InData(16) As Byte
        Dim KeyHead(16) As Byte

        KeyHead(0) = &H0
        KeyHead(1) = &H0
        KeyHead(2) = &H0
        KeyHead(3) = &H0
        KeyHead(4) = &H0
        KeyHead(5) = &H0
        KeyHead(6) = &H0
        KeyHead(7) = &H0
        KeyHead(8) = &H0
        KeyHead(9) = &H0
        KeyHead(10) = &H0
        KeyHead(11) = &H0
        KeyHead(12) = &H0
        KeyHead(13) = &H0
        KeyHead(14) = &H0
        KeyHead(15) = &H0


        LastError = E_Dec_6(E_Hkey, E_Lkey, KeyHead(0), InData(0), KeyPath)
        If LastError <> 0 Then
            Return False
        End If
   
        a1 = CInt(Int(Rnd() * 2 ^ 8))
        a2 = CInt(Int(Rnd() * 2 ^ 8))
        a3 = CInt(Int(Rnd() * 2 ^ 8))
        TempData = CInt(Int(Rnd() * 2 ^ 8))
        ' The copies are taken before the call, because CalculateEx_2 overwrites a1, a2, a3 and
        ' TempData through their ByRef parameters.
        Dim ra1 As Integer = a1
        Dim ra2 As Integer = a2
        Dim ra3 As Integer = a3
        Dim ra4 As Integer = TempData

        If CalculateEx_2(InData(0), a1, a2, a3, TempData, KeyPath, 16, 2000) <> 0 Then
            Return False
        End If
        ra2 = ra2 Xor ra3
        ra2 = ra2 Xor &HBD
        ra3 = ra3 Xor &HAF
        ra1 = (ra1 * 128 Or ra1 \ 2) Mod &H100
        ra3 = ra3 Xor ra1
        ra2 = ra2 Xor &H67
        ra4 = ra4 Xor ra1
        ra1 = (ra1 * 128 Or ra1 \ 2) Mod &H100

        If a1 = ra1 And a2 = ra2 And a3 = ra3 And TempData = ra4 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Encodes the two Booleans as 0 or 1, mixes them with constants, and returns a byte derived
    ''' from the CalculateEx_2 output rather than a plain And result. For a = b = True, adr_2 is
    ''' &amp;HC8 before the call. If E_Dec_6 fails, the method returns 0.
    ''' </summary>
    Public Function YAnd(ByVal a As Boolean, ByVal b As Boolean) As Long
        Dim r1, r2 As Integer
        Dim InData(16) As Byte
        Dim KeyHead(16) As Byte

        KeyHead(0) = &H0
        KeyHead(1) = &H0
        KeyHead(2) = &H0
        KeyHead(3) = &H0
        KeyHead(4) = &H0
        KeyHead(5) = &H0
        KeyHead(6) = &H0
        KeyHead(7) = &H0
        KeyHead(8) = &H0
        KeyHead(9) = &H0
        KeyHead(10) = &H0
        KeyHead(11) = &H0
        KeyHead(12) = &H0
        KeyHead(13) = &H0
        KeyHead(14) = &H0
        KeyHead(15) = &H0


        LastError = E_Dec_6(E_Hkey, E_Lkey, KeyHead(0), InData(0), KeyPath)
        If LastError <> 0 Then
            Return False
        End If
        Dim adr_2 As Integer = 0
        If a = True Then adr_2 = 1
        Dim adr_3 As Integer = 0
        If b = True Then adr_3 = 1

        r1 = CInt(Int(Rnd() * 2 ^ 8))
        r2 = CInt(Int(Rnd() * 2 ^ 8))

        adr_2 = adr_2 Xor &HEE
        adr_2 = adr_2 Xor &H26
        adr_2 = adr_2 Xor adr_3

        ' The status of this call stays in LastError for YGetLastError and does not change the
        ' returned value.
        LastError = CalculateEx_2(InData(0), adr_2, adr_3, r1, r2, KeyPath, 16, 2000)
        adr_2 = (adr_2 * 2 Or adr_2 \ &H80) Mod &H100

        adr_2 = CInt(adr_2 Xor r1)
        adr_2 = (adr_2 * 128 Or adr_2 \ 2) Mod &H100
        adr_2 = (adr_2 * 128 Or adr_2 \ 2) Mod &H100
        YAnd = adr_2
    End Function

    ''' <summary>
    ''' Works like YAnd but with its own constants and mixing order, so the two methods give
    ''' different bytes for the same inputs. For a = True and b = False, adr_2 is &amp;H7A before
    ''' the call, and the returned value is taken from the CalculateEx_2 output. If E_Dec_6 fails,
    ''' the method returns 0.
    ''' </summary>
    Public Function Yor(ByVal a As Boolean, ByVal b As Boolean) As Long

        Dim r1, r2 As Integer
        Dim InData(16) As Byte
        Dim KeyHead(16) As Byte

        KeyHead(0) = &H0
        KeyHead(1) = &H0
        KeyHead(2) = &H0
        KeyHead(3) = &H0
        KeyHead(4) = &H0
        KeyHead(5) = &H0
        KeyHead(6) = &H0
        KeyHead(7) = &H0
        KeyHead(8) = &H0
        KeyHead(9) = &H0
        KeyHead(10) = &H0
        KeyHead(11) = &H0
        KeyHead(12) = &H0
        KeyHead(13) = &H0
        KeyHead(14) = &H0
        KeyHead(15) = &H0

        LastError = E_Dec_6(E_Hkey, E_Lkey, KeyHead(0), InData(0), KeyPath)

        If LastError <> 0 Then
            Return False
        End If
       
        Dim adr_2 As Integer = 0
        If a = True Then adr_2 = 1
        Dim adr_3 As Integer = 0
        If b = True Then adr_3 = 1

        r1 = CInt(Int(Rnd() * 2 ^ 8))
        r2 = CInt(Int(Rnd() * 2 ^ 8))

        adr_2 = adr_2 Xor &H7B
        adr_2 = adr_2 Xor adr_3
        LastError = CalculateEx_2(InData(0), adr_2, adr_3, r1, r2, KeyPath, 16, 2000)

        adr_2 = adr_2 Xor r2
        adr_2 = adr_2 Xor &HD0
        adr_2 = (adr_2 * 2 Or adr_2 \ &H80) Mod &H100
        adr_2 = adr_2 Xor 3
        adr_2 = (adr_2 * 2 Or adr_2 \ &H80) Mod &H100
        Yor = adr_2
    End Function

End Class
