' Win32 process and handle imports, along with the matching structures, are declared here,
' together with a routine that scrambles a file by reversing the order of its first 256 bytes.
' Running the routine twice on the same file restores the original bytes.
Imports System.Runtime.InteropServices

Module modLicUtil
    Private Declare Function WaitForSingleObject Lib "kernel32" (ByVal hHandle As Long, ByVal dwMilliseconds As Long) As Long

    Private Const NORMAL_PRIORITY_CLASS As Long = &H20
    Private Const INFINITE As Long = (-1)

    Private Declare Function CreateProcessA Lib "kernel32" (ByVal lpApplicationName As Long, ByVal lpCommandLine As String, ByVal lpProcessAttributes As Long, ByVal lpThreadAttributes As Long, ByVal bInheritHandles As Long, ByVal dwCreationFlags As Long, ByVal lpEnvironment As Long, ByVal lpCurrentDirectory As Long, ByVal lpStartupInfo As STARTUPINFO, ByVal lpProcessInformation As PROCESS_INFORMATION) As Long

    Private Declare Function CloseHandle Lib "kernel32" (ByVal hObject As Long) As Long

    Public Structure PROCESS_INFORMATION
        Dim hProcess As Long
        Dim hThread As Long
        Dim dwProcessID As Long
        Dim dwThreadID As Long
    End Structure

    Public Structure STARTUPINFO
        Dim cb As Long
        Dim lpReserved As String
        Dim lpDesktop As String
        Dim lpTitle As String
        Dim dwX As Long
        Dim dwY As Long
        Dim dwXSize As Long
        Dim dwYSize As Long
        Dim dwXCountChars As Long
        Dim dwYCountChars As Long
        Dim dwFillAttribute As Long
        Dim dwFlags As Long
        Dim wShowWindow As Integer
        Dim cbReserved2 As Integer
        Dim lpReserved2 As Long
        Dim hStdInput As Long
        Dim hStdOutput As Long
        Dim hStdError As Long
    End Structure

    '------------------------------------------------------------------------------
    ' Purpose:
    '
    ' 1. reverse the first 256 bytes of this file in place.
    '------------------------------------------------------------------------------
    Public Function encrypt(ByRef fileName As String)
        Dim i As Short

        ' Random mode with a record length of 1 makes each FileGet and FilePut move exactly one
        ' byte; the routine uses file number 1.
        FileOpen(1, fileName, OpenMode.Random, , , 1)

        Dim encryption() As Byte
        ReDim encryption(255)

        ' Record numbers start at 1, so this seek goes back to the first byte before reading bytes
        ' 1 to 256 into slots 0 to 255.
        Seek(1, 1)
        For i = 0 To 255
            FileGet(1, encryption(i))
        Next


        ' Seeks back to the start and writes the saved bytes from last to first, so byte 1 takes
        ' the old byte 256 and byte 256 takes the old byte 1.
        Seek(1, 1)
        For i = 0 To 255
            FilePut(1, encryption(255 - i))
        Next

        FileClose(1)

    End Function


End Module
