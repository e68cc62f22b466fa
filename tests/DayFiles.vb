''' <summary>
''' The program's data files: a day's entries in yyyyMM\yyyyMMdd.dat under
''' the data folder, Shift_JIS with every byte XOR 0xFF (so is todoDataFile.dat), one record an entry.
''' </summary>
Public Module DayFiles
    Public ReadOnly SJis As Text.Encoding = Text.Encoding.GetEncoding("shift_jis")

    Public Function DayPath(root As String, d As Date) As String
        Return Path.Combine(root, d.ToString("yyyyMM"), d.ToString("yyyyMMdd") & ".dat")
    End Function

    ''' <summary>Codes plain bytes, or decodes coded ones (XOR 0xFF both ways).</summary>
    Public Function Crypt(b As Byte()) As Byte()
        Return b.Select(Function(x) CByte(x Xor 255)).ToArray()
    End Function

    Public Function Record(title As String, start As String, [end] As String, color As String, kida As String, kanr As String) As String
        Return "##title" & vbCrLf & title & vbCrLf & "##color" & vbCrLf & color & vbCrLf & "##time" & vbCrLf & start & vbCrLf &
               "##tim2" & vbCrLf & [end] & vbCrLf & "##kida" & vbCrLf & kida & vbCrLf & "##kanr" & vbCrLf & kanr & vbCrLf & vbCrLf
    End Function

    ''' <summary>Writes a coded file with this plain text, making its folder.</summary>
    Public Sub WriteCoded(file As String, text As String)
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        IO.File.WriteAllBytes(file, Crypt(SJis.GetBytes(text)))
    End Sub

    ''' <summary>Writes a day file; each entry is "title|start|end|done" (missing parts empty, done 0).</summary>
    Public Sub WriteDay(root As String, d As Date, ParamArray entries As String())
        WriteCoded(DayPath(root, d), String.Concat(entries.Select(Function(en)
                                                                      Dim p = (en & "|||").Split("|"c)
                                                                      Return Record(p(0), p(1), p(2), "0", "", If(p(3) = "", "0", p(3)))
                                                                  End Function)))
    End Sub

    ''' <summary>The plain text of a day file, "" where there is none.</summary>
    Public Function ReadDay(root As String, d As Date) As String
        Return If(File.Exists(DayPath(root, d)), SJis.GetString(Crypt(File.ReadAllBytes(DayPath(root, d)))), "")
    End Function
End Module
