Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic

''' <summary>
''' Reads and writes one fixed-length record per day in a random-access file. Each record holds two
''' 5-character fields, a 40-character comment and a 50-character spare area. The record number is
''' the day count from the fixed base date in the code, so each date maps to one slot. Every write,
''' and every read of an existing file, opens through KionFileOpenSub and closes through
''' KionFileCloseSub. The trimmed read results are left in the three properties.
''' </summary>
Public Class KionInfo
    Private KionLStr As String
    Private KionHStr As String
    Private KionComment As String
    <StructLayout(LayoutKind.Sequential)> Structure KionFileRecTemplate
        <VBFixedString(5), MarshalAs(UnmanagedType.ByValTStr, sizeconst:=5)> Public KionLData As String
        <VBFixedString(5), MarshalAs(UnmanagedType.ByValTStr, sizeconst:=5)> Public KionHData As String
        <VBFixedString(40), MarshalAs(UnmanagedType.ByValTStr, sizeconst:=40)> Public KionComment As String
        <VBFixedString(50), MarshalAs(UnmanagedType.ByValTStr, sizeconst:=50)> Public YobiArea As String
    End Structure
    Private KionFileRec As KionFileRecTemplate
    Private KionFileRecNo As Int32
    Private KionFileNo As Int16
    Private KionFile As String
    Sub New(ByVal KionFile As String)
        Me.KionFile = KionFile
    End Sub
    ReadOnly Property KionLStrLink() As String
        Get
            Return KionLStr
        End Get
    End Property
    ReadOnly Property KionHStrLink() As String
        Get
            Return KionHStr
        End Get
    End Property
    ReadOnly Property CommentLink() As String
        Get
            Return KionComment
        End Get
    End Property
    Public Sub KionDataRead(ByVal Hizuke As Date)

        Dim FilePoint As Int32

        ' When the file is missing, the properties keep whatever the previous read left in them.
        If Not System.IO.File.Exists(KionFile) Then
            Exit Sub
        End If
        Call KionFileOpenSub()
        ' The base date itself gives 0 and is refused, so the next day is record 1; ten days after
        ' the base date is record 10.
        KionFileRecNo = DateDiff(DateInterval.Day _
                , New Date(2001, 1, 1) _
                , Hizuke, FirstDayOfWeek.Sunday _
                , FirstWeekOfYear.Jan1)
        FilePoint = LOF(KionFileNo) \ Len(KionFileRec)
        ' Only record numbers from 1 to the count of whole records are read; anything else yields
        ' three empty strings.
        If (FilePoint >= KionFileRecNo) And (KionFileRecNo > 0) Then
            FileGet(KionFileNo, KionFileRec, KionFileRecNo)
            KionLStr = KionFileRec.KionLData.Trim()
            KionHStr = KionFileRec.KionHData.Trim()
            KionComment = KionFileRec.KionComment.Trim()
        Else
            KionLStr = ""
            KionHStr = ""
            KionComment = ""
        End If
        Call KionFileCloseSub()
    End Sub
    Public Sub KionDataWrite(ByVal Hizuke As Date, ByVal KionL As String, _
                            ByVal KionH As String, ByVal Comment As String)

        Dim FilePoint As Int32

        Call KionFileOpenSub()
        KionFileRecNo = DateDiff(DateInterval.Day _
                    , New Date(2001, 1, 1) _
                    , Hizuke, FirstDayOfWeek.Sunday _
                    , FirstWeekOfYear.Jan1)
        If KionFileRecNo > 0 Then
            FilePoint = LOF(KionFileNo) \ Len(KionFileRec)
            ' Records between the current end and the target are filled with spaces so the file
            ' has no gaps. With 5 records, writing record 8 first writes blank records 6 and 7.
            If KionFileRecNo > FilePoint Then
                Do Until KionFileRecNo = FilePoint + 1
                    FilePoint = FilePoint + 1
                    KionFileRec.KionLData = Space(5)
                    KionFileRec.KionHData = Space(5)
                    KionFileRec.KionComment = Space(40)
                    KionFileRec.YobiArea = Space(50)
                    FilePut(KionFileNo, KionFileRec, FilePoint)
                Loop
            End If

            If KionL = "" Then
                KionFileRec.KionLData = Space(5)
            Else
                KionFileRec.KionLData = KionL.PadRight(5)
            End If
            If KionH = "" Then
                KionFileRec.KionHData = Space(5)
            Else
                KionFileRec.KionHData = KionH.PadRight(5)
            End If
            If Comment = "" Then
                KionFileRec.KionComment = Space(40)
            Else
                KionFileRec.KionComment = Comment.PadRight(40)
            End If
            KionFileRec.YobiArea = Space(50)
            FilePut(KionFileNo, KionFileRec, KionFileRecNo)
        End If
        Call KionFileCloseSub()
    End Sub
    Public Sub KionFileOpenSub()

        If System.IO.File.Exists(KionFile) Then
            ' Normal then Archive clears read-only so the random-access open can write. A missing
            ' file is created by the open.
            System.IO.File.SetAttributes(KionFile, System.IO.FileAttributes.Normal)
            System.IO.File.SetAttributes(KionFile, System.IO.FileAttributes.Archive)
        End If
        KionFileNo = FreeFile()
        FileOpen(KionFileNo, KionFile _
                , OpenMode.Random, , , Len(KionFileRec))
    End Sub
    Public Sub KionFileCloseSub()

        Dim filebuf(0) As Integer

        filebuf(0) = KionFileNo
        ' FileClose takes a ParamArray of file numbers, so this one-element array closes only the
        ' handle opened last.
        FileClose(filebuf)
    End Sub
End Class
