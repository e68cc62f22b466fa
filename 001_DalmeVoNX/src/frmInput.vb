' Edits the comma-separated list of entries stored for one day in a shared XML document, showing
' up to five of them in text boxes. The caller sets Tuki and Hi before the form loads. Load turns
' them into a zero-padded date key, wires the five text boxes and clear buttons into arrays, and
' fills the boxes from the matching element. The OK button doubles as a dirty flag: edits and
' clears enable it. OK writes the entries back by adding, replacing or removing the element, and
' recolors the day's cell on frm1's grid; Cancel asks before discarding while OK is enabled.
Option Strict Off
Option Explicit On

Imports System.Xml
Imports System.Drawing.Text
Imports System.Drawing
Imports LorraRia

Public Class frmInput

	Dim MMDD As String
    Dim Text1(4) As TextBox
    Dim clearBtn(4) As Button

    Dim tukiSave As Integer
    Dim hiSave As Integer

    ''' <summary>
    ''' Must be set before the form loads, because Load reads the stored value to build MMDD.
    ''' </summary>
    Public WriteOnly Property Tuki() As Integer
        Set(ByVal value As Integer)
            tukiSave = value
        End Set
    End Property
    Public WriteOnly Property Hi() As Integer
        Set(ByVal value As Integer)
            hiSave = value
        End Set
    End Property

    Private Sub frmInput_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Key matched against the date attribute, e.g. Tuki 3 and Hi 7 give "03/07".
        MMDD = tukiSave.ToString("00") & "/" & hiSave.ToString("00")

        Label1.Text = tukiSave & " / " & hiSave
        ' Mono draws no label or button text lower than a line: the date, the title and the 削除
        ' buttons get 3 px of their height back at top and bottom.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then
            For Each c As Control In {Label1, Label2, clearBtn_0, clearBtn_1, clearBtn_2, clearBtn_3, clearBtn_4} : c.Padding = New Padding(0, -3, 0, -3) : Next
        End If

        '***コントロール配列への登録***************************************************
        Call controlArrayDefineSub()

        '***XMLファイルからの読み込み　日別***************************************************

        xmlNode = xmlDoc.SelectSingleNode("//記念日[@date='" & MMDD & "']")

        If Not xmlNode Is Nothing Then

            Dim setumei As String
            setumei = xmlNode.FirstChild.Value

            Dim kinenbiStr() As String
            ' Entries were joined with commas on save, which is why okBtn_Click turns commas typed
            ' inside an entry into periods.
            kinenbiStr = setumei.Split(CChar(","))

            Dim i As Integer
            For i = 0 To UBound(kinenbiStr)
                Text1(i).Text = kinenbiStr(i).Trim
            Next

        End If

        ' Filling the boxes above raises TextChanged, which enables OK; disabling it here leaves
        ' it off until the user really edits.
        okBtn.Enabled = False

    End Sub

    Public Sub frmInput_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        '*** グラデーション実行コマンド  ******************************************
        Dim grad As New Gradation
        grad.ControlGradation(Me, e.Graphics, BaseMiddleColor2, SystemColors.Control, SystemColors.Control, 3)
        grad = Nothing
    End Sub

    Private Sub frmInput_Shown(sender As System.Object, e As System.EventArgs) Handles MyBase.Shown

        Text1(0).Focus()

    End Sub

    Private Sub Text1_TextChanged(sender As System.Object, e As System.EventArgs)

        okBtn.Enabled = True
        updateSw = True

    End Sub

    Private Sub clearBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The index is the last character of the button's name, e.g. clearBtn_3 gives 3, so
        ' suffixes must be single digits; reading name from an Object relies on Option Strict Off.
        Dim myIndex As Integer = CInt(Microsoft.VisualBasic.Right(sender.name, 1))

        Text1(myIndex).Text = ""

        okBtn.Enabled = True
        updateSw = True

    End Sub

    Private Sub okBtn_Click(sender As System.Object, e As System.EventArgs) Handles okBtn.Click

        Dim xmlText2 As String = ""

        Dim i As Integer
        For i = 0 To 4

            ' A comma would split the entry in two when reloaded, and &, < and > are swapped for
            ' full-width forms; these assignments also fire TextChanged, which has no effect since
            ' the form closes below.
            Text1(i).Text = Text1(i).Text.Replace(",", ".")
            Text1(i).Text = Text1(i).Text.Replace("&", "＆")
            Text1(i).Text = Text1(i).Text.Replace("<", "＜")
            Text1(i).Text = Text1(i).Text.Replace(">", "＞").Trim

            If Len(Text1(i).Text) > 0 Then
                ' Empty boxes are skipped, so gaps collapse: entries in boxes 0 and 2 reload into
                ' boxes 0 and 1.
                xmlText2 = IIf(xmlText2 = "", Text1(i).Text, xmlText2 & "," & Text1(i).Text)
            End If

        Next

        xmlNode = xmlDoc.SelectSingleNode("//記念日[@date='" & MMDD & "']")

        If xmlText2 <> "" Then
            If xmlNode Is Nothing Then

                xmlNode = xmlDoc.CreateElement("記念日")

                Dim myAttr As XmlAttribute = xmlDoc.CreateAttribute("date")
                myAttr.Value = MMDD

                xmlText = xmlDoc.CreateTextNode(xmlText2)

                xmlNode.AppendChild(xmlText)
                xmlNode.Attributes.Append(myAttr)

                xmlRoot.AppendChild(xmlNode)

            Else

                xmlNode.InnerText = xmlText2

            End If

        Else
            ' When every box is empty, the day's element is removed rather than kept with empty
            ' text.
            If Not IsNothing(xmlNode) Then

                xmlRoot.RemoveChild(xmlNode)

            End If

        End If

        ' Querying again after the edit tells whether the day still has an element, which decides
        ' the cell color.
        xmlNode = xmlDoc.SelectSingleNode("//記念日[@date='" & MMDD & "']")

        If Not xmlNode Is Nothing Then
            ' The grid chosen by tukiSave - 1 lays days out seven per row, e.g. Hi 10 gives offset
            ' 9, so row 1, cell 2.
            frm1.DataGridView1(tukiSave - 1).Rows((hiSave - 1) \ 7).Cells((hiSave - 1) Mod 7).Style.BackColor = System.Drawing.ColorTranslator.FromHtml("#FFAAAA")
        Else
            frm1.DataGridView1(tukiSave - 1).Rows((hiSave - 1) \ 7).Cells((hiSave - 1) Mod 7).Style.BackColor = Color.White
        End If

        '***XMLファイルの閉じ処理***********************************************
        xmlNode = Nothing
        xmlText = Nothing
        Me.Close()


    End Sub

    Private Sub cancelBtn_Click(sender As System.Object, e As System.EventArgs) Handles cancelBtn.Click
        ' OK being enabled means there are unsaved edits.
        If okBtn.Enabled = True Then
            If MsgBox("入力したデータを無視して続けますか？", MsgBoxStyle.YesNo) = vbNo Then
                Exit Sub
            End If
        End If

        Me.Close()
    End Sub

    ''' <summary>
    ''' Called from Load before the boxes are filled, so the array slots are set and the shared
    ''' handlers are attached when Load indexes Text1.
    ''' </summary>
    Private Sub controlArrayDefineSub()
        Text1(0) = Text1_0
        Text1(1) = Text1_1
        Text1(2) = Text1_2
        Text1(3) = Text1_3
        Text1(4) = Text1_4

        AddHandler Text1(0).TextChanged, AddressOf Text1_TextChanged
        AddHandler Text1(1).TextChanged, AddressOf Text1_TextChanged
        AddHandler Text1(2).TextChanged, AddressOf Text1_TextChanged
        AddHandler Text1(3).TextChanged, AddressOf Text1_TextChanged
        AddHandler Text1(4).TextChanged, AddressOf Text1_TextChanged

        clearBtn(0) = clearBtn_0
        clearBtn(1) = clearBtn_1
        clearBtn(2) = clearBtn_2
        clearBtn(3) = clearBtn_3
        clearBtn(4) = clearBtn_4

        AddHandler clearBtn(0).Click, AddressOf clearBtn_Click
        AddHandler clearBtn(1).Click, AddressOf clearBtn_Click
        AddHandler clearBtn(2).Click, AddressOf clearBtn_Click
        AddHandler clearBtn(3).Click, AddressOf clearBtn_Click
        AddHandler clearBtn(4).Click, AddressOf clearBtn_Click

    End Sub


End Class
