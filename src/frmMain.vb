' Main form of a small store that keeps one XML file per identifier in the "idcodedata" folder
' under sStartupPath; each file holds the identifier and three codes passed through fnCrypt. Load
' sets every caption through fnCaricaLingua, makes sure the folder exists and then lets the login
' dialog decide whether the form is usable. The folder on disk is the only shared data: the insert
' tab writes files through subScriviDati, and the delete and summary tabs rebuild their lists from
' the folder each time they are selected. The focus handlers highlight the active control and
' toggle InputPanel, whose EnabledChanged handler shrinks or restores the tab control.
Imports System.IO
Imports System.Xml

Partial Public Class frmMain

    ''' <summary>
    ''' Runs the default instance of this form, so its Load, and with it the login dialog, comes
    ''' before any other use of the form.
    ''' </summary>
    Public Shared Sub Main()
        Application.Run(My.Forms.frmMain)
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call below
    End Sub

    ''' <summary>
    ''' The folder is created before the login dialog opens, so no tab can later list a folder that
    ''' is missing; Directory.GetFiles throws when the directory is absent.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '' SCRITTE
        TabPageInserire.Text = fnCaricaLingua(sSysLingua, 10)
        ' The numbers passed to fnCaricaLingua select the caption; a number is reused wherever the
        ' same wording is needed, e.g. 11 for both the delete tab and its button, and 6 to 9 again
        ' as the summary column headers.
        lblIdentificativo.Text = fnCaricaLingua(sSysLingua, 6)
        lblCodice1.Text = fnCaricaLingua(sSysLingua, 7)
        lblCodice2.Text = fnCaricaLingua(sSysLingua, 8)
        lblCodice3.Text = fnCaricaLingua(sSysLingua, 9)
        btnInserire.Text = fnCaricaLingua(sSysLingua, 10)
        TabPageEliminare.Text = fnCaricaLingua(sSysLingua, 11)
        lblEsistentiEliminare.Text = fnCaricaLingua(sSysLingua, 14)
        btnEliminare.Text = fnCaricaLingua(sSysLingua, 11)
        TabPageRiepilogo.Text = fnCaricaLingua(sSysLingua, 12)
        lblEsistentiRiepilogo.Text = fnCaricaLingua(sSysLingua, 14)
        TabPageAbout.Text = fnCaricaLingua(sSysLingua, 13)
        mnuResetPsw.Text = fnCaricaLingua(sSysLingua, 15)
        mnuEsci.Text = fnCaricaLingua(sSysLingua, 5)

        '' Controlla la Directory Principale
        If Not Directory.Exists(sStartupPath & "\idcodedata") Then Directory.CreateDirectory(sStartupPath & "\idcodedata")

        '' Mostro frmLogin
        If My.Forms.frmLogin.ShowDialog() = Windows.Forms.DialogResult.Yes Then
            ' Only a Yes result from the login enables the main form; any other result ends
            ' the program.
            Me.Enabled = True
        Else
            ' End stops the whole program at once, so nothing after the dialog runs unless the
            ' login returned Yes.
            Me.Enabled = False
            End
        End If

    End Sub

    ''' <summary>
    ''' For example, identifier "mail" with code1 "x" targets idcodedata\mail.xml. If that file
    ''' exists, the user confirms an overwrite (text 16); otherwise the user confirms creating it
    ''' (text 17). Either answer of Yes calls subScriviDati, and failed validation shows text 18 and
    ''' writes nothing.
    ''' </summary>
    Private Sub btnInserire_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInserire.Click
        ' An identifier and at least one of the three codes are needed before anything is
        ' written; the identifier becomes the file name, so it may hold no folder separator.
        If txtIdentificativo.Text <> "" And txtIdentificativo.Text.IndexOfAny(Path.GetInvalidFileNameChars()) < 0 And Not txtIdentificativo.Text.Contains("\") And (txtCodice1.Text <> "" Or txtCodice2.Text <> "" Or txtCodice3.Text <> "") Then
            '' Se il file esiste
            If File.Exists(sStartupPath & "\idcodedata\" & txtIdentificativo.Text & ".xml") Then
                ' An overwrite replaces all three codes, blank ones included, because
                ' subScriviDati writes the whole file anew.
                If MsgBox(fnCaricaLingua(sSysLingua, 16), MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    subScriviDati(txtIdentificativo.Text, txtCodice1.Text, txtCodice2.Text, txtCodice3.Text)
                End If
            Else
                If MsgBox(fnCaricaLingua(sSysLingua, 17), MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                    subScriviDati(txtIdentificativo.Text, txtCodice1.Text, txtCodice2.Text, txtCodice3.Text)
                End If
            End If
        Else
            MsgBox(fnCaricaLingua(sSysLingua, 18), MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Every tab change rebuilds that tab's content from disk, so files added or deleted on other
    ''' tabs always show up; selecting tab 0 clears the input fields.
    ''' </summary>
    Private Sub TabControlMain_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlMain.SelectedIndexChanged
        Dim liItem As ListViewItem
        Dim listSubItems() As String

        Select Case TabControlMain.SelectedIndex
            Case 0
                subPulisciCampi()
            Case 1
                subPopolaListaEliminare()
            Case 2
                With lvDettaglio
                    ' Columns are cleared as well as items, so repeated visits to the tab do not
                    ' stack duplicate headers.
                    .Columns.Clear()
                    .Items.Clear()
                    .Columns.Add(fnCaricaLingua(sSysLingua, 6), 100, HorizontalAlignment.Left)
                    .Columns.Add(fnCaricaLingua(sSysLingua, 7), 100, HorizontalAlignment.Left)
                    .Columns.Add(fnCaricaLingua(sSysLingua, 8), 100, HorizontalAlignment.Left)
                    .Columns.Add(fnCaricaLingua(sSysLingua, 9), 100, HorizontalAlignment.Left)

                    ' Each file is loaded into a new DataSet; the root "record" element written by
                    ' subScriviDati becomes the "record" table, with one row per file.
                    For intN = 0 To Directory.GetFiles(sStartupPath & "\idcodedata").Length - 1
                        ' Keep only the file's name, whatever the separator, e.g.
                        ' "\...\idcodedata\mail.xml" becomes "mail.xml".
                        strFile = Path.GetFileName(Directory.GetFiles(sStartupPath & "\idcodedata")(intN))
                        dsXml = New DataSet("XmlDataFile")
                        dsXml.ReadXml(sStartupPath & "\idcodedata\" & strFile)
                        For intI = 0 To dsXml.Tables("record").Rows.Count - 1
                            ' ReDim (3) gives four slots, indexes 0 to 3, one for each column
                            ' added above.
                            ReDim listSubItems(3)
                            listSubItems(0) = dsXml.Tables("record").Rows(intI).Item("id").ToString
                            ' The stored code goes through the same fnCrypt call that
                            ' subScriviDati applied when writing; the id is shown as stored.
                            listSubItems(1) = fnCrypt(dsXml.Tables("record").Rows(intI).Item("code1").ToString)
                            listSubItems(2) = fnCrypt(dsXml.Tables("record").Rows(intI).Item("code2").ToString)
                            listSubItems(3) = fnCrypt(dsXml.Tables("record").Rows(intI).Item("code3").ToString)
                            liItem = New ListViewItem(listSubItems)
                            lvDettaglio.Items.Add(liItem)
                            Application.DoEvents()
                        Next
                        dsXml.Dispose()
                        Application.DoEvents()
                    Next
                End With

            Case 3
                ' Only the major and minor parts of the assembly version are shown, e.g. name plus
                ' "1.2"; build and revision are dropped.
                LinkLabel.Text = System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & " " & System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.Major & "." & System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.Minor
                TextBoxLicenzaUso.Text = fnCaricaLingua(sSysLingua, 20)
        End Select
    End Sub

    Private Sub btnEliminare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminare.Click
        If lstEliminare.Items.Count = 0 Then Exit Sub
        If MsgBox(fnCaricaLingua(sSysLingua, 17), MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            ' The loop runs backwards so that removing item intN does not shift the items still to
            ' be visited; e.g. with three items, removing index 2 leaves indexes 0 and 1
            ' unchanged.
            For intN = lstEliminare.Items.Count - 1 To 0 Step -1
                If lstEliminare.Items(intN).Checked Then
                    Dim liItem As ListViewItem
                    liItem = lstEliminare.Items(intN)
                    lstEliminare.Items.Remove(liItem)
                    ' The item text is the file name without its extension, so appending ".xml"
                    ' rebuilds the path written by subScriviDati.
                    If File.Exists(sStartupPath & "\idcodedata\" & liItem.Text & ".xml") Then File.Delete(sStartupPath & "\idcodedata\" & liItem.Text & ".xml")
                End If
                Application.DoEvents()
            Next
        End If
        ' The list is rebuilt from disk even when the user answers No, which also clears any check
        ' marks.
        subPopolaListaEliminare()
    End Sub

    Public Sub subPulisciCampi()
        '' PULISCE I CAMPI
        txtIdentificativo.Text = ""
        txtCodice1.Text = ""
        txtCodice2.Text = ""
        txtCodice3.Text = ""
    End Sub

    ''' <summary>
    ''' XmlTextWriter creates or truncates the file, so an existing record with the same identifier
    ''' is fully replaced. The result is a timestamp comment followed by a record element holding
    ''' id, code1, code2 and code3.
    ''' </summary>
    Public Sub subScriviDati(ByVal sId As String, ByVal sCode1 As String, ByVal sCode2 As String, ByVal sCode3 As String)
        Dim xw As New XmlTextWriter(sStartupPath & "\idcodedata\" & sId & ".xml", System.Text.Encoding.UTF8)
        With xw
            .Formatting = Formatting.Indented
            ' Passing True writes standalone="yes" in the XML declaration.
            .WriteStartDocument(True)
            .WriteComment(CStr(Now))
            .WriteStartElement("record")

            .WriteStartElement("id")
            .WriteString(sId)
            .WriteEndElement()

            .WriteStartElement("code1")
            ' Only the three codes go through fnCrypt; the id stays plain text and also forms the
            ' file name.
            .WriteString(fnCrypt(sCode1))
            .WriteEndElement()

            .WriteStartElement("code2")
            .WriteString(fnCrypt(sCode2))
            .WriteEndElement()

            .WriteStartElement("code3")
            .WriteString(fnCrypt(sCode3))
            .WriteEndElement()

            '' CHIUDE
            .WriteEndElement()
            ' Close flushes the writer and releases the file; until then the file can be
            ' incomplete and stay open.
            .Close()
        End With

        ' The fields are cleared only after the write completes; an exception while writing leaves
        ' them filled.
        subPulisciCampi()
    End Sub

    Public Sub subPopolaListaEliminare()
        lstEliminare.Items.Clear()
        Dim liItem As ListViewItem
        For intN = 0 To Directory.GetFiles(sStartupPath & "\idcodedata").Length - 1
            ' The text after the last backslash is the file name, and the extension is dropped on
            ' the next line; e.g. ...\idcodedata\mail.xml gives "mail".
            strFile = Directory.GetFiles(sStartupPath & "\idcodedata")(intN).Substring(Directory.GetFiles(sStartupPath & "\idcodedata")(intN).LastIndexOf("\") + 1)
            liItem = New ListViewItem
            liItem.Text = Path.GetFileNameWithoutExtension(strFile)
            lstEliminare.Items.Add(liItem)
            Application.DoEvents()
        Next
    End Sub

    ''' <summary>
    ''' Each text box uses the same pair of handlers: GotFocus highlights it and enables InputPanel,
    ''' and LostFocus restores the window colour and disables the panel.
    ''' </summary>
    Private Sub txtIdentificativo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIdentificativo.GotFocus
        txtIdentificativo.BackColor = Color.LightGoldenrodYellow
        InputPanel.Enabled = True
    End Sub
    Private Sub txtIdentificativo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIdentificativo.LostFocus
        txtIdentificativo.BackColor = SystemColors.Window
        InputPanel.Enabled = False
    End Sub
    Private Sub txtCodice1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodice1.GotFocus
        txtCodice1.BackColor = Color.LightGoldenrodYellow
        InputPanel.Enabled = True
    End Sub
    Private Sub txtCodice1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodice1.LostFocus
        txtCodice1.BackColor = SystemColors.Window
        InputPanel.Enabled = False
    End Sub
    Private Sub txtCodice2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodice2.GotFocus
        txtCodice2.BackColor = Color.LightGoldenrodYellow
        InputPanel.Enabled = True
    End Sub
    Private Sub txtCodice2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodice2.LostFocus
        txtCodice2.BackColor = SystemColors.Window
        InputPanel.Enabled = False
    End Sub
    Private Sub txtCodice3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodice3.GotFocus
        txtCodice3.BackColor = Color.LightGoldenrodYellow
        InputPanel.Enabled = True
    End Sub
    Private Sub txtCodice3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodice3.LostFocus
        txtCodice3.BackColor = SystemColors.Window
        InputPanel.Enabled = False
    End Sub

    Private Sub LinkLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel.Click
        Process.Start("iexplore.exe", "http://www.author-site.example")
    End Sub

    ''' <summary>
    ''' The tab control shrinks by the panel's height while the panel is enabled and grows back when
    ''' it is disabled; e.g. with height 268 and a panel of 80, it goes to 188 and then back to 268.
    ''' </summary>
    Private Sub InputPanel_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles InputPanel.EnabledChanged
        If InputPanel.Enabled Then
            TabControlMain.Height = TabControlMain.Height - InputPanel.Bounds.Height
        Else
            TabControlMain.Height = TabControlMain.Height + InputPanel.Bounds.Height
        End If
    End Sub

    ''' <summary>
    ''' On resize, the tab control takes the form's full size, which overrides any shrink currently
    ''' applied for InputPanel.
    ''' </summary>
    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        TabControlMain.Width = Me.Width
        TabControlMain.Height = Me.Height
    End Sub

    Private Sub lstEliminare_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstEliminare.GotFocus
        lstEliminare.BackColor = Color.LightGoldenrodYellow
    End Sub

    Private Sub lstEliminare_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstEliminare.LostFocus
        lstEliminare.BackColor = SystemColors.Window
    End Sub

    Private Sub lvDettaglio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvDettaglio.GotFocus
        lvDettaglio.BackColor = Color.LightGoldenrodYellow
    End Sub

    Private Sub lvDettaglio_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvDettaglio.LostFocus
        lvDettaglio.BackColor = SystemColors.Window
    End Sub

    ''' <summary>
    ''' When the master file exists and the user confirms (text 19), the file is deleted and
    ''' frmLogin.CheckMasterFile is called. This form then closes, which ends Application.Run
    ''' started in Main.
    ''' </summary>
    Private Sub mnuResetPsw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuResetPsw.Click
        If File.Exists(sMasterFile) Then
            If MsgBox(fnCaricaLingua(sSysLingua, 19), MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                File.Delete(sMasterFile)
                My.Forms.frmLogin.CheckMasterFile()
                Me.Close()
            End If
        End If
    End Sub
    Private Sub mnuEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEsci.Click
        Me.Close()
    End Sub

End Class
