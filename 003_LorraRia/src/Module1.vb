''' <summary>
''' Declares the ANSI kernel32 INI readers; callers pass a preallocated String buffer and its
''' length, and each function returns the number of characters copied into that buffer.
''' </summary>
Module Module1
    Declare Function GetPrivateProfileString Lib "kernel32" Alias _
     "GetPrivateProfileStringA" (ByVal lpAppName As String, _
     ByVal lpKeyName As String, ByVal lpDefault As String, _
     ByVal lpReturnedString As String, ByVal nSize As Integer, _
     ByVal inifilename As String) As Integer

    Declare Function GetPrivateProfileSection Lib "kernel32" Alias _
         "GetPrivateProfileSectionA" (ByVal lpAppName As String, _
         ByVal lpReturnedString As String, ByVal nSize As Integer, _
         ByVal lpFileName As String) As Integer
End Module
