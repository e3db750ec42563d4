' Reverses the order of the first 256 bytes of a file in place, reading them one byte per record
' and writing them back from last to first. The structures and private kernel32 declarations
' describe Win32 process creation, waiting and handle closing for use inside this module.
Option Strict Off
Option Explicit On
Module modLicUtil
    Const NORMAL_PRIORITY_CLASS As Long = &H20S
    Const INFINITE As Long = -1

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

    Private Declare Function WaitForSingleObject Lib "kernel32" _
            (ByVal hHandle As Long, _
            ByVal dwMilliseconds As Long) As Long

    Private Declare Function CreateProcessA Lib "kernel32" _
            (ByVal lpApplicationName As Long, _
            ByVal lpCommandLine As String, _
            ByVal lpProcessAttributes As Long, _
            ByVal lpThreadAttributes As Long, _
            ByVal bInheritHandles As Long, _
            ByVal dwCreationFlags As Long, _
            ByVal lpEnvironment As Long, _
            ByVal lpCurrentDirectory As Long, _
            ByVal lpStartupInfo As STARTUPINFO, _
            ByVal lpProcessInformation As PROCESS_INFORMATION) As Long

    Private Declare Function CloseHandle Lib "kernel32" _
            (ByVal hObject As Long) As Long


    ''' <summary>
    ''' File number 1 is fixed, so the call fails if that number is already open. All 256 bytes are
    ''' read before seeking back to record 1, so no byte is overwritten before it is read, and a
    ''' second call on the same file restores the first order.
    ''' </summary>
    Public Function encrypt(ByRef fileName As String)
        Dim ff, lic(255) As Byte
        Dim i As Short


        FileOpen(1, fileName, OpenMode.Random, OpenAccess.Default, OpenShare.Default, 1)
        Seek(1, 1)
        For i = 0 To 255
            FileGet(1, lic(i))
        Next i

        Seek(1, 1)

        For i = 0 To 255
            FilePut(1, lic(255 - i))
        Next i
        FileClose(1)
    End Function

End Module
