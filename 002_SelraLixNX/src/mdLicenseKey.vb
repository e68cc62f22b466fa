' Stores and checks a key under the current user's registry hive, derived from a setup date. The
' write sub computes the key and stores it as UTF-16 bytes. The check decodes those bytes and
' compares them with a key recomputed from setupYmd.
Option Strict Off
Option Explicit On

Imports Microsoft.Win32
Imports System.Text

Module MdLicenseKey
    '*****************************************************************************************
    '   機能：ライセンスキー有効性チェック
    '   備考：有効・・・True
    '*****************************************************************************************
    Public Function LicensekeyCheckFunction() As Boolean
        Dim encodingKey As String
        LicensekeyCheckFunction = False
        ' Opened read-only; a missing key or value leaves the result False.
        Dim reg As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\SYTATIA\Application\Option", False)

        If Not reg Is Nothing Then
            Dim v() As Byte = CType(reg.GetValue("SelraLix.NX"), Byte())
            If (Not v Is Nothing) Then
                ' Unicode decoding mirrors the Encoding.Unicode.GetBytes call in
                ' LicensekeyWriteSub, so equal keys compare equal.
                encodingKey = System.Text.Encoding.Unicode.GetString(v)
                Dim decodingKey As String = LicensekeyComputeFunction(setupYmd)
                If decodingKey = encodingKey Then LicensekeyCheckFunction = True
            End If
        End If
    End Function

    Public Function LicensekeyComputeFunction(ByVal today As String) As String
        Dim chrcal As Integer
        Dim intno As Integer
        Dim work As String

        ' The input must parse as a date, or CType throws; it is reduced to eight digits.
        Dim t As String = Format(CType(today, Date), "yyyyMMdd")
        LicensekeyComputeFunction = ""
        For intno = 1 To 8
            ' Each digit d at 1-based position i gives (d + i) mod 10 followed by i, so a 9 at
            ' position 3 gives "23", and the full key has 16 characters.
            chrcal = CType(t.Substring(intno - 1, 1), Integer)
            Dim w As Integer = chrcal + intno
            Dim w1 As Integer = w Mod 10
            work = w1.ToString + intno.ToString
            LicensekeyComputeFunction += work
        Next
    End Function

    Public Sub LicensekeyWriteSub(ByVal setupYmd As String)
        Dim work As String = LicensekeyComputeFunction(setupYmd)
        Dim bKey As Byte() = System.Text.Encoding.Unicode.GetBytes(work)
        ' CreateSubKey opens the key if it exists and creates it otherwise.
        Dim rk As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\SYTATIA\Application\Option")
        rk.SetValue("SelraLix.NX", bKey)
    End Sub
End Module
