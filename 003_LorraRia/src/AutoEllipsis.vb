Imports System.Windows.Forms
Imports System.Runtime.InteropServices

''' <summary>
''' Shortens a string with a trailing "..." so it fits a pixel width when drawn in a given font on a
''' given control. The constructor only stores the inputs. Each read of AutoEllipsisPro measures the
''' text again with a Graphics created from that control, so the control and font must still be
''' usable at that point. An empty string is returned unchanged.
''' </summary>
Public Class AutoEllipsis
    Private orgText As String
    Private orgFont As Drawing.Font
    Private tarWidth As Integer
    Private Cntrl As Control

    Public Sub New(ByVal orgText As String, _
                   ByVal orgFont As Drawing.Font, _
                   ByVal tarWidth As Integer, _
                   ByRef Cntrl As Control)
        Me.orgText = orgText
        Me.orgFont = orgFont
        Me.tarWidth = tarWidth
        Me.Cntrl = Cntrl

    End Sub

    ReadOnly Property AutoEllipsisPro() As String
        Get
            Return AutoEllipsisEngine()
        End Get
    End Property

    Private Function AutoEllipsisEngine()
        Dim g As Drawing.Graphics = Cntrl.CreateGraphics()
        Dim chrPosition As Int32 = Nothing
        Dim ellipsisFlg As Boolean = False
        Dim strWidth As Integer = 0
        If Len(orgText) > 0 Then
            ' Measures ever longer prefixes. With tarWidth 50, if six characters measure 48 and
            ' seven measure 53, the loop stops at chrPosition 6 and the result is the first six
            ' characters plus "...".
            For chrPosition = 0 To Len(orgText) - 1
                Dim sf As Drawing.StringFormat = Drawing.StringFormat.GenericDefault
                Dim ranges(0) As Drawing.CharacterRange
                ranges(0) = New Drawing.CharacterRange(0, chrPosition + 1)
                sf.SetMeasurableCharacterRanges(ranges)
                Dim regions As Drawing.Region() = g.MeasureCharacterRanges(orgText, orgFont, _
                    New Drawing.RectangleF(0, 0, 1000, 100), _
                    sf)
                Dim bound As Drawing.RectangleF = regions(0).GetBounds(g)
                strWidth = CInt(bound.Width)
                If strWidth > tarWidth Then
                    ellipsisFlg = True
                    Exit For
                End If
            Next
        End If
        g.Dispose()
        If ellipsisFlg = True Then
            Return Microsoft.VisualBasic.Left(orgText, chrPosition) & "..."
        Else
            Return orgText
        End If
    End Function

End Class
