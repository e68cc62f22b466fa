Imports System.Reflection
Imports System.Xml

Public Class DalmeVoTests
    Private Shared Sub ClickCell(grid As DataGridView, row As Integer, col As Integer)
        grid.CurrentCell = grid.Rows(row).Cells(col)
        ' OnCellClick is protected, so it is called through reflection after CurrentCell is set,
        ' letting a handler that reads CurrentCell see the clicked cell.
        Dim onClick = GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance)
        onClick.Invoke(grid, New Object() {New DataGridViewCellEventArgs(col, row)})
    End Sub

    <Fact>
    Public Sub AnniversariesAreShownEnteredAndSaved()
        ' A fresh GUID in the name keeps each run's anniversary file apart from other runs.
        Dim xmlPath = Path.Combine(Path.GetTempPath(), "kinenbi_" & Guid.NewGuid().ToString("N") & ".xml")
        ' The file is written in Shift_JIS to match its declaration, with one anniversary on 03/05
        ' named 既存.
        File.WriteAllText(xmlPath, "<?xml version='1.0' encoding='shift_jis'?><記念日Root><記念日 date=""03/05"">既存</記念日></記念日Root>",
                          Text.Encoding.GetEncoding("shift_jis"))
        Dim frm As New DalmeVo.NX.frmMain
        frm.KinenbiXMLPath = xmlPath
        frm.BgColor = Color.LightBlue
        frm.Show()
        Ui.Pump()
        ' 元日 is a national holiday, 03/05 an anniversary of the file
        Assert.Equal(ColorTranslator.FromHtml("#AAFFAA"), frm.DataGridView1(0).Rows(0).Cells(0).Style.BackColor)
        Assert.Equal(ColorTranslator.FromHtml("#FFAAAA"), frm.DataGridView1(2).Rows(0).Cells(4).Style.BackColor)

        ' 4/10: two names, one with a comma, which becomes a period
        Ui.Answer("frmInput", Sub(f)
                                  Dim fi = DirectCast(f, DalmeVo.NX.frmInput)
                                  fi.Text1_0.Text = "誕生日"
                                  ' The saved text joins names with commas, so the expected
                                  ' "誕生日,a.b" shows the comma typed inside a name stored as a
                                  ' period.
                                  fi.Text1_1.Text = "a,b"
                                  fi.okBtn.PerformClick()
                              End Sub)
        ClickCell(frm.DataGridView1(3), 1, 2)
        Assert.Equal(ColorTranslator.FromHtml("#FFAAAA"), frm.DataGridView1(3).Rows(1).Cells(2).Style.BackColor)
        ' 3/5: its one name is cleared, so the day goes away
        Ui.Answer("frmInput", Sub(f)
                                  Dim fi = DirectCast(f, DalmeVo.NX.frmInput)
                                  Assert.Equal("既存", fi.Text1_0.Text)
                                  ' Clearing the day's only name removes it, so the cell turns
                                  ' white and its node is dropped from the file.
                                  fi.clearBtn_0.PerformClick()
                                  fi.okBtn.PerformClick()
                              End Sub)
        ClickCell(frm.DataGridView1(2), 0, 4)
        Assert.Equal(Color.White, frm.DataGridView1(2).Rows(0).Cells(4).Style.BackColor)

        ' Closing the form raises a message box, answered OK. Pending then being 0 shows every
        ' queued answer was used.
        Ui.Answer("MessageBoxForm", Ui.Click("OK"))
        frm.Close()
        Assert.Equal(0, Ui.Pending)

        Dim doc As New XmlDocument
        doc.Load(xmlPath)
        Assert.Equal("誕生日,a.b", doc.SelectSingleNode("//記念日[@date='04/10']").InnerText)
        Assert.Null(doc.SelectSingleNode("//記念日[@date='03/05']"))
        File.Delete(xmlPath)
    End Sub

    <Fact>
    Public Sub NewFileIsCreatedWhereNoneExistsAndEachMonthShowsAllItsDaysInSevenColumnsOfOneWidth()
        Dim xmlPath = Path.Combine(Path.GetTempPath(), "kinenbi_" & Guid.NewGuid().ToString("N") & ".xml")
        Using frm As New DalmeVo.NX.frmMain
            frm.KinenbiXMLPath = xmlPath
            frm.Show()
            Ui.Pump()
            Dim g = frm.DataGridView1(0)
            ' Seven equal widths may fall up to 6 pixels short of the client width: at 300 pixels
            ' each is 42, summing to 294, inside 293..300.
            Dim widths = g.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.Width).ToArray()
            Assert.Equal(1, widths.Distinct().Count())
            Assert.InRange(widths.Sum(), g.ClientSize.Width - 7, g.ClientSize.Width)
            ' Row 4 begins with the first month's last days, 29 to 31, in columns 0 to 2.
            Assert.Equal("29 30 31", String.Join(" ", Enumerable.Range(0, 3).Select(Function(k) g(k, 4).Value)))
            frm.Close()
        End Using
        Dim doc As New XmlDocument
        doc.Load(xmlPath)
        ' With no file at the path, a new one is made holding an empty 記念日Root.
        Assert.Equal("記念日Root", doc.DocumentElement.Name)
        Assert.Equal(0, doc.DocumentElement.ChildNodes.Count)
        File.Delete(xmlPath)
    End Sub
End Class
