' One test for each job in ../shared/JOBS.md, through the program's own forms, each in a
' folder of its own; dialogs are answered from a timer inside the loop that shows them.
Public Class JobsTest
    Implements IDisposable

    ''' <summary>
    ''' Each test object gets its own random folder under the temp path, so files written by one
    ''' test are never seen by another.
    ''' </summary>
    Private ReadOnly sDir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    ''' <summary>
    ''' Holds the texts of the message boxes that Answer closed, in the order they were shown; tests
    ''' compare the whole list at once.
    ''' </summary>
    Private ReadOnly lstShown As New List(Of String)
    ''' <summary>
    ''' Keeps every timer WhenShown starts, so Dispose can free timers that never fired, for example
    ''' when an expected dialog never appeared.
    ''' </summary>
    Private ReadOnly lstTimers As New List(Of Timer)

    ' Each test starts as a fresh program would: its own folder, the module's row index at 0.
    Public Sub New()
        Directory.CreateDirectory(sDir)
        ' Points the module-level paths at this folder before any form is touched, so the master
        ' file and the record folder are created here.
        sStartupPath = sDir
        sMasterFile = sDir & "\master.dat"
        ' Module variables outlive a single test in the same process, so this value is set back
        ' here.
        intI = 0
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Timers are disposed first, so no pending tick can act on a form that is being disposed.
        lstTimers.ForEach(Sub(t) t.Dispose())
        ' The login form's default instance is disposed by name, since it may no longer be listed
        ' in OpenForms after its dialog has closed.
        My.Forms.frmLogin.Dispose()
        ' ToList copies the collection first, because disposing a form removes it from OpenForms
        ' while the loop would still be walking it.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
    End Sub

    ' Once a form that fits is shown, hands it to act.
    Private Sub WhenShown(ByVal fits As Func(Of Form, Boolean), ByVal act As Action(Of Form))
        ' A Windows Forms timer ticks inside whatever message loop is running, including the modal
        ' loop of ShowDialog or MessageBox. That lets a test act on a dialog while the call that
        ' showed it is still blocked.
        Dim tmr As New Timer With {.Interval = 50}
        lstTimers.Add(tmr)
        AddHandler tmr.Tick, Sub()
                                 ' The Visible and Enabled checks skip forms sitting disabled
                                 ' under a modal dialog; fits then picks the kind of form wanted.
                                 Dim f As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Visible AndAlso x.Enabled AndAlso fits(x))
                                 ' The timer stops before act runs, because act may open a modal
                                 ' loop of its own, where the next tick would find the same form
                                 ' again; each WhenShown therefore acts only once.
                                 If f IsNot Nothing Then tmr.Stop() : act(f)
                             End Sub
        tmr.Start()
    End Sub

    Private Sub LogInWith(ByVal sPsw As String)
        ' The lambda takes frmLogin where Action(Of Form) is expected; the type test in fits is
        ' what keeps that implicit cast from failing.
        WhenShown(Function(f) TypeOf f Is frmLogin, Sub(f As frmLogin)
                                                      f.txtMasterPassword.Text = sPsw
                                                      f.mnuLogIn.PerformClick()
                                                  End Sub)
    End Sub

    ' Answers the next message box and keeps its text.
    Private Sub Answer(ByVal result As DialogResult)
        ' The message box form is matched by type name and its text is read from a non-public
        ' field by reflection, because neither is public.
        WhenShown(Function(f) f.GetType.Name = "MessageBoxForm", Sub(f)
                                                                    lstShown.Add(f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                                                                    ' Setting DialogResult ends the box's modal loop, so
                                                                    ' the program's message box call returns this value.
                                                                    f.DialogResult = result
                                                                End Sub)
    End Sub

    ' Starts with a master password already chosen, and logs in.
    Private Function Start() As frmMain
        ' Writing a master file first makes the login take the path for an existing password
        ' rather than the first-run path.
        WriteMaster("segreta")
        ' The answer is queued before Show, so the timer is already running if showing the main
        ' form blocks on the login dialog.
        LogInWith("segreta")
        My.Forms.frmMain.Show()
        Return My.Forms.frmMain
    End Function

    Private Sub WriteMaster(ByVal sPsw As String)
        ' Writes the same shape that the first-run test reads back: one record whose codice field
        ' holds fnCrypt of the password.
        File.WriteAllText(sMasterFile, "<record><codice>" & fnCrypt(sPsw) & "</codice></record>")
    End Sub

    ' A key typed or a click, as the control raises it.
    Private Sub Raise(ByVal c As Control, ByVal sOn As String, ByVal e As EventArgs)
        ' OnKeyUp and OnClick are protected members of Control, so they are found with NonPublic
        ' and Instance flags. Invoking them raises the event to the form's handlers just as a real
        ' key or click would.
        GetType(Control).GetMethod(sOn, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {e})
    End Sub

    Private Function Record(ByVal sId As String) As Object()
        Dim ds As New DataSet
        ' The XML's record element becomes the DataSet table "record"; ItemArray of its first row
        ' gives the fields in file order.
        ds.ReadXml(sDir & "/idcodedata/" & sId & ".xml")
        Return ds.Tables("record").Rows(0).ItemArray
    End Function

    <Fact>
    Sub Start_SetsTheCaptionsMakesTheFolderAndLogsIn()
        ' The language is set before Main so the captions load in Italian, which the expected
        ' strings below match.
        sSysLingua = "ITA"
        Dim sSeen As String = ""
        LogInWith("segreta")
        WhenShown(Function(f) TypeOf f Is frmMain, Sub(f As frmMain)
                                                       ' The size is set before reading, so the tab control
                                                       ' is expected to match it exactly: 300 by 320.
                                                       f.Size = New Size(300, 320)
                                                       sSeen = String.Join("|", f.TabPageInserire.Text, f.btnEliminare.Text, f.TabPageAbout.Text, f.mnuEsci.Text, f.TabControlMain.Size.ToString)
                                                       f.Close()
                                                   End Sub)
        ' Main returns only when the main form closes. The login answer and the caption check both
        ' run from timers inside it.
        frmMain.Main()
        Assert.Equal("Inserire|Rimuovere|Info|Esci|" & New Size(300, 320).ToString, sSeen)
        Assert.True(Directory.Exists(sDir & "/idcodedata"))
    End Sub

    <Fact>
    Sub FirstRun_ScoresTheNewMasterPasswordAndWritesIt()
        Dim lstSeen As New List(Of String)
        WhenShown(Function(f) TypeOf f Is frmLogin, Sub(f As frmLogin)
                                                      ' No master file exists yet, so the first entry
                                                      ' expects the first-run label and the strength bar
                                                      ' to be shown.
                                                      lstSeen.Add(f.lblMasterPsw1.Visible & " " & f.pbarPsw.Visible)
                                                      For Each sPsw As String In {"abc", "abcdefgh", "Abc123!x"}
                                                          f.txtMasterPassword.Text = sPsw
                                                          ' The form scores the password on key up, so the
                                                          ' event is raised after each change of text; the
                                                          ' three passwords are expected to score 0 Red, 40
                                                          ' Yellow and 100 Green.
                                                          Raise(f.txtMasterPassword, "OnKeyUp", New KeyEventArgs(Keys.X))
                                                          lstSeen.Add(f.pbarPsw.Value & " " & f.txtMasterPassword.BackColor.Name)
                                                      Next
                                                      f.mnuLogIn.PerformClick()
                                                  End Sub)
        My.Forms.frmMain.Show()
        Assert.Equal({"True True", "0 Red", "40 Yellow", "100 Green"}, lstSeen)
        Assert.True(My.Forms.frmMain.Enabled)
        Dim ds As New DataSet
        ds.ReadXml(sMasterFile)
        Assert.Equal(fnCrypt("Abc123!x"), ds.Tables("record").Rows(0)("codice"))
        ' Clearing the variable and rereading the file shows that the stored value yields the
        ' typed password again.
        sMasterPsw = ""
        My.Forms.frmLogin.CheckMasterFile()
        Assert.Equal("Abc123!x", sMasterPsw)
    End Sub

    <Fact>
    Sub FirstRun_EmptyPasswordIsNotTaken()
        WhenShown(Function(f) TypeOf f Is frmLogin, Sub(f As frmLogin)
                                                      ' The click with an empty box must leave the dialog
                                                      ' open, so the click on Esci after it is what closes
                                                      ' it with No.
                                                      f.mnuLogIn.PerformClick()
                                                      f.mnuEsci.PerformClick()
                                                  End Sub)
        Assert.Equal(DialogResult.No, My.Forms.frmLogin.ShowDialog())
        Assert.False(File.Exists(sMasterFile))
    End Sub

    <Fact>
    Sub LogIn_OpensOnlyWithTheMasterPassword()
        WriteMaster("segreta")
        Dim lstSeen As New List(Of String)
        WhenShown(Function(f) TypeOf f Is frmLogin, Sub(f As frmLogin)
                                                      lstSeen.Add(f.lblMasterPsw1.Visible.ToString)
                                                      For Each sPsw As String In {"sbagliata", "segreta"}
                                                          f.txtMasterPassword.Text = sPsw
                                                          f.mnuLogIn.PerformClick()
                                                          ' A wrong password leaves DialogResult at None with
                                                          ' its text still in the box, while the right one
                                                          ' gives Yes.
                                                          lstSeen.Add(f.DialogResult.ToString & " " & f.txtMasterPassword.Text)
                                                      Next
                                                  End Sub)
        My.Forms.frmMain.Show()
        Assert.Equal({"False", "None sbagliata", "Yes segreta"}, lstSeen)
        Assert.True(My.Forms.frmMain.Enabled)
    End Sub

    <Fact>
    Sub EsciAtLogin_EndsTheProgram()
        ' The program runs in its own mono process, because ending the program ends the process,
        ' which this test process must survive to check.
        Dim psi As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "IdCode.exe") & """") With {.UseShellExecute = False}
        psi.EnvironmentVariables("LANG") = "it_IT.UTF-8"
        Using p As Process = Process.Start(psi)
            ' timeout limits the wait to 20 seconds. xdotool waits for the visible window titled
            ' exactly "IdCode LogIn", then clicks at 60,10 inside it, the point this test takes
            ' for Esci.
            Process.Start("timeout", "20 xdotool search --sync --onlyvisible --name ""^IdCode LogIn$"" mousemove --window %1 60 10 sleep 1 click 1").WaitForExit()
            Assert.True(p.WaitForExit(10000))
            Assert.Equal(0, p.ExitCode)
        End Using
    End Sub

    <Fact>
    Sub Inserire_WritesTheCodesThroughFnCrypt()
        Dim main As frmMain = Start()
        main.txtIdentificativo.Text = "mail"
        main.txtCodice2.Text = "p4ss"
        ' Each answer is queued before its click, because the message box blocks inside
        ' PerformClick.
        Answer(DialogResult.Yes)
        main.btnInserire.PerformClick()
        ' After Yes, the record holds the identifier, an empty Codice1, fnCrypt of Codice2 and an
        ' empty last field; the boxes are then cleared.
        Assert.Equal({"mail", "", fnCrypt("p4ss"), ""}, Record("mail"))
        Assert.Equal("", main.txtIdentificativo.Text & main.txtCodice2.Text)

        main.txtIdentificativo.Text = "mail"
        main.txtCodice1.Text = "altro"
        Answer(DialogResult.No)
        main.btnInserire.PerformClick()
        Assert.Equal({"mail", "", fnCrypt("p4ss"), ""}, Record("mail"))

        ' An empty code and then an empty identifier are each answered OK, and the record stays as
        ' it was.
        main.txtCodice1.Text = ""
        Answer(DialogResult.OK)
        main.btnInserire.PerformClick()
        main.txtIdentificativo.Text = ""
        main.txtCodice1.Text = "altro"
        Answer(DialogResult.OK)
        main.btnInserire.PerformClick()
        ' An identifier with a folder in it is refused like an empty one.
        main.txtIdentificativo.Text = "..\fuori"
        Answer(DialogResult.Yes)
        main.btnInserire.PerformClick()
        ' The texts are compared through fnCaricaLingua, so the check follows sSysLingua. The
        ' identifier holding a folder gets the same text, 18, as the empty ones.
        Assert.Equal({fnCaricaLingua(sSysLingua, 17), fnCaricaLingua(sSysLingua, 16), fnCaricaLingua(sSysLingua, 18), fnCaricaLingua(sSysLingua, 18), fnCaricaLingua(sSysLingua, 18)}, lstShown)
        Assert.Single(Directory.GetFiles(sDir & "/idcodedata"))
        Assert.False(File.Exists(sDir & "/fuori.xml"))
    End Sub

    <Fact>
    Sub Rimuovere_DeletesTheCheckedRecords()
        Dim main As frmMain = Start()
        ' subScriviDati writes records directly, without the confirmation box.
        main.subScriviDati("mail", "a", "", "")
        main.subScriviDati("banca", "b", "", "")
        main.TabControlMain.SelectedIndex = 1
        main.lstEliminare.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "mail").Checked = True
        Answer(DialogResult.Yes)
        main.btnEliminare.PerformClick()
        Assert.Equal({"banca.xml"}, Directory.GetFiles(sDir & "/idcodedata").Select(Function(s) Path.GetFileName(s)))
        Assert.Equal({"banca"}, main.lstEliminare.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
    End Sub

    <Fact>
    Sub Riepilogo_ListsEveryRecordAsTyped()
        Dim main As frmMain = Start()
        main.subScriviDati("banca", "12345", "", "Zq!9")
        main.subScriviDati("mail", "p4ss", "x", "y")
        main.TabControlMain.SelectedIndex = 2
        ' Subitems are joined with bars, so an empty field shows as two bars in a row; sorting
        ' makes the check independent of listing order.
        Assert.Equal({"banca|12345||Zq!9", "mail|p4ss|x|y"}, main.lvDettaglio.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).OrderBy(Function(s) s))
    End Sub

    <Fact>
    Sub Info_ShowsTheVersionAndOpensTheSite()
        Dim main As frmMain = Start()
        main.TabControlMain.SelectedIndex = 3
        Assert.Equal("IdCode 1.0", main.LinkLabel.Text)
        Assert.Equal(fnCaricaLingua(sSysLingua, 20), main.TextBoxLicenzaUso.Text)
        Dim sLog As String = sDir & "/browser.log"
        Environment.SetEnvironmentVariable("IEXPLORE_LOG", sLog)
        Raise(main.LinkLabel, "OnClick", EventArgs.Empty)
        ' Waits up to 50 times 100 ms, five seconds in all, for the log file, since the browser
        ' runs apart from this test.
        For i As Integer = 1 To 50
            If File.Exists(sLog) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Equal("http://www.author-site.example", File.ReadAllText(sLog).Trim())
    End Sub

    <Fact>
    Sub ResetMasterPsw_DeletesTheMasterFileAndCloses()
        Dim main As frmMain = Start()
        Answer(DialogResult.Yes)
        main.mnuResetPsw.PerformClick()
        ' Answering Yes to text 19 is expected to delete the master file, dispose the form and
        ' clear sMasterPsw.
        Assert.Equal({fnCaricaLingua(sSysLingua, 19)}, lstShown)
        Assert.False(File.Exists(sMasterFile))
        Assert.True(main.IsDisposed)
        Assert.Equal("", sMasterPsw)
    End Sub

    <Fact>
    Sub EsciMenu_ClosesTheMainWindow()
        Dim main As frmMain = Start()
        main.mnuEsci.PerformClick()
        Assert.True(main.IsDisposed)
    End Sub

    <Fact>
    Sub SoftKeyboard_HighlightsAndGivesUpThePanelsHeight()
        Dim main As frmMain = Start()
        ' The height is taken before any focus change, since focusing a text box shrinks the tab
        ' control by the panel's height, 80 here.
        Dim iHeight As Integer = main.TabControlMain.Height
        main.txtCodice1.Focus()
        Assert.Equal({Color.LightGoldenrodYellow, True, iHeight - main.InputPanel.Bounds.Height}, {main.txtCodice1.BackColor, main.InputPanel.Enabled, main.TabControlMain.Height})
        main.TabControlMain.SelectedIndex = 1
        main.lstEliminare.Focus()
        ' Moving focus to the list restores the text box's Window colour, highlights the list,
        ' turns the panel off and gives the height back.
        Assert.Equal({SystemColors.Window, Color.LightGoldenrodYellow, False, iHeight}, {main.txtCodice1.BackColor, main.lstEliminare.BackColor, main.InputPanel.Enabled, main.TabControlMain.Height})
    End Sub

End Class
