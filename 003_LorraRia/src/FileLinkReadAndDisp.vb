Imports System.Windows.Forms
Imports System.IO

''' <summary>
''' Fills three link labels from a per-date text file, linkFolder plus Hizuke plus ".txt", read as
''' Shift_JIS. Each line holds display text, a tab and a target. The text is shortened with
''' AutoEllipsis to the label width, and the target goes into the label's Tag and tooltip.
''' </summary>
Public Class FileLinkReadAndDisp
    Public Sub New()

    End Sub
    Public Sub e(ByRef frm As Object, ByRef ToolTip As ToolTip, ByRef objLabel() As LinkLabel, ByRef Hizuke As String, ByRef linkFolder As String)

        Dim loopCntr, Cntr As Integer
        Dim datafile As String
        Dim mojiretu As String
        Dim FileData() As String
        Dim acellipsis As AutoEllipsis

        For loopCntr = 0 To 2
            objLabel(loopCntr).Text = ""
            objLabel(loopCntr).Tag = ""
            ToolTip.SetToolTip(objLabel(loopCntr), "")
        Next
        datafile = linkFolder & Hizuke & ".txt"
        If System.IO.File.Exists(datafile) Then
            File.SetAttributes(datafile, FileAttributes.Normal)
            File.SetAttributes(datafile, FileAttributes.Archive)
            Cntr = 0
            Dim objReader As New System.IO.StreamReader(datafile, System.Text.Encoding.GetEncoding("Shift_JIS"))
            Do While Cntr < 3
                mojiretu = objReader.ReadLine()
                ' Comparing with Nothing is also true for an empty string, so a blank line ends
                ' reading just as end of file does.
                If mojiretu = Nothing Then
                    Exit Do
                End If
                Try
                    FileData = Split(mojiretu, vbTab)
                    ' A line without a tab gets a Nothing target. A failure on one line leaves
                    ' that label blank but still uses one of the three slots.
                    If FileData.GetUpperBound(0) = 0 Then
                        ReDim Preserve FileData(1)
                    End If
                    acellipsis = New AutoEllipsis(FileData(0), objLabel(Cntr).Font, objLabel(Cntr).Width, frm)
                    objLabel(Cntr).Text = acellipsis.AutoEllipsisPro
                    acellipsis = Nothing
                    objLabel(Cntr).Tag = FileData(1)
                    ToolTip.SetToolTip(objLabel(Cntr), objLabel(Cntr).Tag)
                Catch ex As Exception

                End Try
                Cntr = Cntr + 1
            Loop
            objReader.Close()
        End If
    End Sub

End Class
