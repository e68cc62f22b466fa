Imports System.Xml
Imports SelraLix.NX

''' <summary>
''' Starts the program as a user does (My.MyApplication.Run) on a data folder of its own.
''' </summary>
Public Class StartTests
    Friend Shared Function NewRoot() As String
        Dim root = Path.Combine(Path.GetTempPath(), "myplan_" & Guid.NewGuid().ToString("N"))
        SaveSetting("SelraLix.NX", "Startup", "rootPath", root)
        Return root
    End Function

    ''' <summary>Runs the program; onMain acts on the main window once it is up, then it is closed.</summary>
    Friend Shared Sub RunProgram(onMain As Action(Of frmMDIForm), Optional args As String() = Nothing)
        ' A failed check inside onMain still closes the window, and fails the test after the run.
        Dim failed As Runtime.ExceptionServices.ExceptionDispatchInfo = Nothing
        Ui.Answer("frmMDIForm", Sub(f)
                                    Try
                                        onMain(DirectCast(f, frmMDIForm))
                                    Catch ex As Exception
                                        failed = Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex)
                                    End Try
                                    f.Close()
                                End Sub)
        Dim app As New Global.SelraLix.NX.My.MyApplication
        app.Run(If(args, New String() {"/nosplash"}))
        If failed IsNot Nothing Then failed.Throw()
    End Sub

    ''' <summary>The licence dialog: a wrong key is refused, then the dialog is closed.</summary>
    Friend Shared Sub AnswerLicence()
        Ui.Answer("frmLicense", Sub(f)
                                    DirectCast(f, frmLicense).TextBox1.Text = "0000"
                                    DirectCast(f, frmLicense).okBtn.PerformClick()
                                End Sub)
        Ui.Answer("MessageBoxForm", Sub(f)
                                        Assert.Contains("ライセンスキーが正しくありません", Ui.MessageText(f))
                                        Ui.Click("OK")(f)
                                    End Sub)
        Ui.Answer("frmLicense", Sub(f) f.Close())
    End Sub

    <Fact>
    Public Sub FirstStartCreatesTheDataFolderAndSecondStartReadsItBack()
        Dim root = NewRoot()
        SaveSetting("SelraLix.NX", "Startup", "CurrentView", "0")
        AnswerLicence()
        Ui.Answer("frmSplash", Sub(f) Assert.Contains("SelraLix.NX", Ui.MessageText(f)))
        ' no day off registered for this year: the reminder message
        Ui.Answer("MessageBoxForm", Sub(f)
                                        Assert.Contains(Today.Year & "年の休日が未登録", Ui.MessageText(f))
                                        Ui.Click("OK")(f)
                                    End Sub)
        Dim firstView As String = ""
        RunProgram(Sub(m)
                       firstView = m.ActiveMdiChild.GetType().Name
                       m.ViewOpenSub(1)
                   End Sub, New String() {})
        Assert.Equal(0, Ui.Pending)
        Assert.Equal("frmCalendar", firstView)
        For Each name In {"MyPlanNxRegInfoXmlFile.xml", "HolidayXmlFile.xml", "kickTimeXmlFile.xml", "kinenbiXmlFile.xml"}
            Assert.True(File.Exists(Path.Combine(root, name)), name)
        Next
        Assert.False(Directory.Exists(Path.Combine(root, "UndoFolder")))

        ' second start: the last view and the day off registered meanwhile are read back
        Dim hol As New XmlDocument
        hol.Load(Path.Combine(root, "HolidayXmlFile.xml"))
        Dim el = hol.CreateElement("休日")
        el.SetAttribute("date", Today.Year & "/1/2")
        hol.DocumentElement.AppendChild(el)
        hol.Save(Path.Combine(root, "HolidayXmlFile.xml"))
        AnswerLicence()
        Dim secondView As String = ""
        RunProgram(Sub(m) secondView = m.ActiveMdiChild.GetType().Name)
        Assert.Equal(0, Ui.Pending)
        Assert.Equal("frmNoteView", secondView)
        Assert.False(LicensekeyCheckFunction())

        ' a settings file that does not load: the message, then settings are kept anew
        File.WriteAllText(Path.Combine(root, "MyPlanNxRegInfoXmlFile.xml"), "<MyPlanNxRegInfoRoot>")
        Ui.Answer("MessageBoxForm", Sub(f)
                                        Assert.Contains("RegInfoXMLファィルが壊れているようです", Ui.MessageText(f))
                                        Ui.Click("OK")(f)
                                    End Sub)
        AnswerLicence()
        RunProgram(Sub(m) DirectCast(m.ActiveMdiChild, frmNoteView).tsTodoVisibleBtn.PerformClick())
        Assert.Equal(0, Ui.Pending)
        Dim reg As New XmlDocument
        reg.Load(Path.Combine(root, "MyPlanNxRegInfoXmlFile.xml"))
        Assert.NotNull(reg.SelectSingleNode("/MyPlanNxRegInfoRoot/Startup[@key='TodoVisibleFlag']"))
    End Sub
End Class
