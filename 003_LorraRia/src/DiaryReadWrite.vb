Imports System.Drawing
Imports System.Windows.Forms
Imports System.IO
Imports Microsoft.VisualBasic

''' <summary>
''' Saves and loads a diary RichTextBox either as a plain RTF file or as a data file with every byte
''' inverted. It can also split the loaded text into a topics box and numbered section buffers.
''' diaryLoad prefers the RTF file when it exists; otherwise cryptSub decodes the data file into a
''' temporary RTF, which is loaded and then deleted. XOR with &amp;HFF undoes itself, so encryptSub
''' and cryptSub are inverses. DiarySplit works on text already in the RichTextBox and cuts the
''' topics line out of it.
''' </summary>
Public Class DiaryReadWrite
    Public Sub New()
    End Sub
    Public Sub diarySave(ByRef RTB1 As RichTextBox, ByVal cryptSw As Integer, ByVal rtfFile As String, ByVal datFile As String)

        If cryptSw = 0 Then
            RTB1.SaveFile(rtfFile)
        Else
            Call encryptSub(RTB1, datFile)
        End If
    End Sub
    Public Sub encryptSub(ByRef RTB1 As RichTextBox, ByRef fName As String)

        Dim b() As Byte
        Dim cryptWorkFile As String
        Dim fileLength As Integer
        Dim buFileNo, fileNo As Integer
        Dim getcnt As Integer
        Dim ffile As Integer
        Dim udtStart As String

        ' The work file sits in the folder stored under "Startup"/"PATH", the same setting
        ' diaryLoad reads. Because the path is concatenated directly, it must end with a
        ' separator.
        udtStart = GetSetting("TALNOREL_Diary.NP", "Startup", "PATH", "")
        cryptWorkFile = udtStart & "cryptWorkfile.rtf"

        ' Both files are removed first, so the binary FileOpen below starts them empty rather than
        ' overwriting only the head of an older, longer file.
        File.Delete(cryptWorkFile)
        File.Delete(fName)
        RTB1.SaveFile(cryptWorkFile)
        fileLength = FileLen(cryptWorkFile)
        If fileLength > 0 Then
            ReDim b(fileLength - 1)
            buFileNo = FreeFile()
            FileOpen(buFileNo, cryptWorkFile, OpenMode.Binary)
            Try
                fileNo = FreeFile()
                FileOpen(fileNo, fName, OpenMode.Binary)
                FileGet(buFileNo, b)
                For getcnt = 0 To fileLength - 1
                    ' Inverting each byte is the whole encoding; for example, &H7B becomes &H84.
                    b(getcnt) = b(getcnt) Xor &HFF
                Next getcnt
                FilePut(fileNo, b)
            Finally
                FileClose(buFileNo, fileNo)
            End Try
        Else
            ffile = FreeFile()
            FileOpen(ffile, fName, OpenMode.Binary)
            FilePut(ffile, vbCrLf)
            FileClose(ffile)
        End If
        File.Delete(cryptWorkFile)
    End Sub
    Public Sub diaryLoad(ByRef RTB1 As RichTextBox, ByVal rtfFile As String, ByVal datFile As String)

        Dim cryptWorkFile As String
        Dim udtStart As String

        udtStart = GetSetting("TALNOREL_Diary.NP", "Startup", "PATH", "")
        cryptWorkFile = udtStart & "cryptWorkfile.rtf"

        If System.IO.File.Exists(rtfFile) Then
            System.IO.File.SetAttributes(rtfFile, System.IO.FileAttributes.Normal)
            System.IO.File.SetAttributes(rtfFile, System.IO.FileAttributes.Archive)
            Try
                ' If the file is not valid RTF, LoadFile throws and the text is loaded again as
                ' plain text.
                RTB1.LoadFile(rtfFile)
            Catch ex As Exception
                RTB1.LoadFile(rtfFile, RichTextBoxStreamType.PlainText)
            End Try
        Else
            Call cryptSub(datFile, cryptWorkFile)
            Try
                RTB1.LoadFile(cryptWorkFile)
            Catch ex As Exception
                RTB1.LoadFile(cryptWorkFile, RichTextBoxStreamType.PlainText)
            End Try
            Kill(cryptWorkFile)
        End If
    End Sub
    Public Sub cryptSub(ByRef fName As String, ByRef cryptWorkFile As String)

        Dim b() As Byte
        Dim fileLength As Integer
        Dim ffile, fileNo As Integer
        Dim getcnt As Integer

        File.Delete(cryptWorkFile)

        ' A missing data file is treated like an empty one. The work file then holds only a line
        ' break, which fails RTF loading and comes back as plain text.
        If Not File.Exists(fName) Then
            fileLength = 0
        Else
            File.SetAttributes(fName, FileAttributes.Normal)
            File.SetAttributes(fName, FileAttributes.Archive)
            fileLength = FileLen(fName)
        End If
        If fileLength > 0 Then
            ReDim b(fileLength - 1)
            ffile = FreeFile()
            FileOpen(ffile, fName, OpenMode.Binary)
            fileNo = FreeFile()
            FileOpen(fileNo, cryptWorkFile, OpenMode.Binary)
            FileGet(ffile, b)
            For getcnt = 0 To fileLength - 1
                b(getcnt) = b(getcnt) Xor &HFF
            Next getcnt
            FilePut(fileNo, b)
            FileClose(ffile, fileNo)
        Else
            fileNo = FreeFile()
            FileOpen(fileNo, cryptWorkFile, OpenMode.Binary)
            FilePut(fileNo, vbCrLf)
            FileClose(fileNo)
        End If
    End Sub
    Public Sub DiarySplit(ByRef RTB1 As RichTextBox, ByRef RTFTopics As RichTextBox _
                         , ByRef RTFBuffer() As RichTextBox, ByRef fontName1 As String _
                         , ByRef fontSize1 As Integer, ByRef curTabName() As String)

        Dim loopCntr As Integer
        Dim nextCntr, nowCntr As Integer
        Dim datPointer As Integer
        Dim bufNo As Short

        ' Every target is cleared and given the font before parsing. A supplied tab-name array is
        ' replaced by one empty name per buffer.
        RTFTopics.Clear()
        RTFTopics.Font = New System.Drawing.Font(fontName1, _
                                                fontSize1, FontStyle.Regular)
        For loopCntr = 0 To UBound(RTFBuffer)
            RTFBuffer(loopCntr).Clear()
            RTFBuffer(loopCntr).Font = New System.Drawing.Font(fontName1, _
                                                          fontSize1, FontStyle.Regular)
        Next
        If Not curTabName Is Nothing Then
            ReDim curTabName(UBound(RTFBuffer))
            For loopCntr = 0 To UBound(RTFBuffer)
                curTabName(loopCntr) = ""
            Next
        End If
        ' An optional first line starting with "topics:" in any case goes to RTFTopics. For
        ' "topics:ab" plus LF, datPointer is 10, so "ab" and its LF are copied and one more LF is
        ' appended. The whole line is then cut from RTB1.
        If LCase(Microsoft.VisualBasic.Left(RTB1.Text, 7)) = "topics:" Then
            datPointer = InStr(1, RTB1.Text, vbLf)
            If datPointer = 0 Then
                datPointer = Len(RTB1.Text)
            End If
            RTB1.SelectionStart = 7
            RTB1.SelectionLength = datPointer - 7
            RTFTopics.Rtf = RTB1.SelectedRtf
            RTFTopics.SelectionStart = Len(RTFTopics.Text)
            RTFTopics.SelectionLength = 0
            RTFTopics.SelectedText = vbLf
            RTB1.SelectionStart = 0
            RTB1.SelectionLength = datPointer
            RTB1.SelectedText = ""
        End If
        If Len(RTB1.Text) > 0 Then
            ' Sections are separated by the 11-character marker followed by one digit naming the
            ' buffer. Text before the first marker goes to buffer 0. With no marker at all, buffer
            ' 0 gets everything except the last character.
            datPointer = InStr(1, RTB1.Text, "=====###%%%", CompareMethod.Text)
            If datPointer = 0 Then
                RTB1.SelectionStart = 0
                RTB1.SelectionLength = Len(RTB1.Text) - 1
                RTFBuffer(0).Rtf = RTB1.SelectedRtf
            Else
                RTB1.SelectionStart = 0
                RTB1.SelectionLength = datPointer - 1
                RTFBuffer(0).Rtf = RTB1.SelectedRtf
                Do
                    ' InStr is 1-based and SelectionStart is 0-based. For a marker at 20, the
                    ' digit is character 31, and the section starts at index 32 after one
                    ' separator character. It ends just before the next marker or at the end of
                    ' the text.
                    bufNo = CShort(Mid(RTB1.Text, datPointer + 11, 1))
                    nowCntr = datPointer + 13
                    nextCntr = InStr(nowCntr, RTB1.Text, "=====###%%%", CompareMethod.Text)
                    RTB1.SelectionStart = datPointer + 12
                    RTB1.SelectionLength = IIf(nextCntr = 0, _
                                            Len(RTB1.Text) - datPointer - 12, _
                                            nextCntr - datPointer - 13)
                    ' Digit 9 holds comma-separated tab names instead of rich text. The resize to
                    ' the buffer count pads the array with Nothing or drops extra names.
                    If bufNo = 9 Then
                        If Not curTabName Is Nothing Then
                            curTabName = Split(RTB1.SelectedText, ",")
                            ReDim Preserve curTabName(UBound(RTFBuffer))
                        End If
                    Else
                        RTFBuffer(bufNo).Rtf = RTB1.SelectedRtf
                    End If
                    datPointer = nextCntr
                Loop While nextCntr > 0
            End If
        End If
    End Sub

End Class
