''' <summary>
''' Declares kernel32 entry points that give the process a new console and detach it again.
''' </summary>
Module Module1
    Public Declare Function AllocConsole Lib "kernel32.dll" () As Boolean
    Public Declare Function FreeConsole Lib "kernel32.dll" () As Boolean
End Module
