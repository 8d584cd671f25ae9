' Reads an install path from the registry through ANSI advapi32 calls, and holds a shared vertex
' buffer and byte array for other modules. addtriangle appends three vertices at a time to
' triangles and advances trianglecount, and hexToBin splits a byte value into eight 0/1 flags.
' getrctpath calls GetString, which opens the key, reads the value through RegQueryStringValue and
' then closes the key.
Option Strict Off
Option Explicit On
Module Module1
	Private Declare Function RegCloseKey Lib "advapi32.dll" (ByVal hKey As Integer) As Integer
	Private Declare Function RegCreateKey Lib "advapi32.dll" Alias "RegCreateKeyA" (ByVal hKey As Integer, ByVal lpSubKey As String, ByRef phkResult As Integer) As Integer
	Private Declare Function RegDeleteValue Lib "advapi32.dll" Alias "RegDeleteValueA" (ByVal hKey As Integer, ByVal lpValueName As String) As Integer
	Private Declare Function RegOpenKey Lib "advapi32.dll" Alias "RegOpenKeyA" (ByVal hKey As Integer, ByVal lpSubKey As String, ByRef phkResult As Integer) As Integer
	Private Declare Function RegQueryValueEx Lib "advapi32.dll" Alias "RegQueryValueExA" (ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByRef lpData As Integer, ByRef lpcbData As Integer) As Integer
	''' <summary>
	''' Same entry point as RegQueryValueEx, declared again so that lpData can be passed as a String
	''' buffer.
	''' </summary>
	Private Declare Function RegQueryStringValueEx Lib "advapi32.dll" Alias "RegQueryValueExA" (ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByVal lpData As String, ByRef lpcbData As Integer) As Integer
	Private Declare Function RegSetValueEx Lib "advapi32.dll" Alias "RegSetValueExA" (ByVal hKey As Integer, ByVal lpValueName As String, ByVal Reserved As Integer, ByVal dwType As Integer, ByRef lpData As Integer, ByVal cbData As Integer) As Integer
	
	Const REG_SZ As Short = 1
	Const REG_BINARY As Short = 3
	Private Const HKEY_LOCAL_MACHINE As Integer = &H80000002
	
	Public Structure bits
		Dim a As Short
		Dim b As Short
		Dim C As Short
		Dim D As Short
		Dim E As Short
		Dim F As Short
		Dim G As Short
		Dim H As Short
	End Structure
	Public Structure points
		Dim x As Double
		Dim y As Double
		Dim z As Double
	End Structure
	Public Structure CUSTOMVERTEX
		Public x As Single
		Public y As Single
		Public z As Single
		Public color As Integer
	End Structure

    Public trianglecount As Integer
    ''' <summary>
    ''' triangles has room for 65536 vertices, which is 21845 whole triangles. trackdata holds 8058
    ''' bytes, indexes 0 to 8057.
    ''' </summary>
    Public triangles(65535) As CUSTOMVERTEX, trackdata(8057) As Byte

    Function RegQueryStringValue(ByVal hKey As Integer, ByVal strValueName As String) As String
        Dim lResult, lValueType As Integer
        Dim strBuffer As String
        Dim lDataBufferSize As Integer

        ' The first query only finds the value's type and size. The result is filled in only if
        ' this query returns 0.
        lResult = RegQueryValueEx(hKey, strValueName, 0, lValueType, 0, lDataBufferSize)
        If lResult = 0 Then

            ' Only string and binary values give a result. Any other type leaves the return empty.
            If lValueType = REG_SZ Then
                ' Create a String buffer
                strBuffer = New String(Chr(0), lDataBufferSize)

                ' Retrieve the key's value.
                lResult = RegQueryStringValueEx(hKey, strValueName, 0, 0, strBuffer, lDataBufferSize)
                If lResult = 0 Then
                    ' The buffer is cut at its first NUL, which drops the terminator and any
                    ' padding.
                    RegQueryStringValue = Left(strBuffer, InStr(1, strBuffer, Chr(0)) - 1)
                End If
            ElseIf lValueType = REG_BINARY Then
                Dim intValue As Short
                ' The binary data is read into a Short, using the size found by the first query.
                lResult = RegQueryValueEx(hKey, strValueName, 0, 0, intValue, lDataBufferSize)
                If lResult = 0 Then
                    RegQueryStringValue = CStr(intValue)
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Each vertex goes into the next free slot, so trianglecount ends three higher.
    ''' </summary>
    Public Sub addtriangle(ByRef point1 As CUSTOMVERTEX, ByRef point2 As CUSTOMVERTEX, ByRef point3 As CUSTOMVERTEX)

        triangles(trianglecount) = point1
        trianglecount = trianglecount + 1
        triangles(trianglecount) = point2
        trianglecount = trianglecount + 1
        triangles(trianglecount) = point3
        trianglecount = trianglecount + 1

        ' The count rises only in steps of three here, so it stays a multiple of three while only
        ' this method changes it.
        If trianglecount Mod 3 <> 0 Then MsgBox("triangle error")

    End Sub

    ''' <summary>
    ''' Flag a is the highest bit and H the lowest. For example, &amp;HA5 (165) gives a=1, b=0, C=1,
    ''' D=0, E=0, F=1, G=0, H=1. Any value of 128 or more sets a.
    ''' </summary>
    Public Function hexToBin(ByRef hexvalues) As bits

        hexToBin.a = 0
        hexToBin.b = 0
        hexToBin.C = 0
        hexToBin.D = 0
        hexToBin.E = 0
        hexToBin.F = 0
        hexToBin.G = 0
        hexToBin.H = 0
        If hexvalues >= &H80S Then
            hexToBin.a = 1
        End If

        ' Each Mod removes the higher bits and the compare then tests one bit. For 165, 165 Mod
        ' 128 = 37, which is below 64, so b stays 0.
        If hexvalues Mod &H80S >= &H40S Then
            hexToBin.b = 1
        End If
        If hexvalues Mod &H40S >= &H20S Then
            hexToBin.C = 1
        End If
        If hexvalues Mod &H20S >= &H10S Then
            hexToBin.D = 1
        End If
        If hexvalues Mod &H10S >= &H8S Then
            hexToBin.E = 1
        End If
        If hexvalues Mod &H8S >= &H4S Then
            hexToBin.F = 1
        End If
        If hexvalues Mod &H4S >= &H2S Then
            hexToBin.G = 1
        End If
        If hexvalues Mod &H2S >= &H1S Then
            hexToBin.H = 1
        End If

    End Function

    Function getrctpath()
        Dim valus
        valus = GetString(HKEY_LOCAL_MACHINE, "Software\Fish Technology Group\RollerCoaster Tycoon Setup", "path")
        ' An empty or missing value returns the marker "NOTFOUND" instead of a path.
        If valus = "" Then getrctpath = "NOTFOUND" : Exit Function
        If Right(valus, 1) = "\" Then getrctpath = valus : Exit Function
        ' Adds a trailing backslash, so "C:\Games" becomes "C:\Games\".
        getrctpath = valus & "\"
    End Function

    Function GetString(ByRef hKey As Integer, ByRef strPath As String, ByRef strValue As String)
        Dim Ret
        ' The handle opened here is passed to the query and then closed.
        RegOpenKey(hKey, strPath, Ret)
        GetString = RegQueryStringValue(Ret, strValue)
        RegCloseKey(Ret)
    End Function
End Module
