Imports System.Data
Imports System.Xml
Imports System

Imports System.Text.Encoding
Imports System.Text.RegularExpressions


Public Class frmLogin

    ''' <summary>
    ''' Sets the label and menu captions from Lingua.fnCaricaLingua with sSysLingua and indexes 1 to
    ''' 5, then runs CheckMasterFile so the form knows whether a master password already exists.
    ''' </summary>
    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        lblEtichetta.Text = Lingua.fnCaricaLingua(sSysLingua, 1)
        lblMasterPsw1.Text = Lingua.fnCaricaLingua(sSysLingua, 2)
        lblMasterPsw2.Text = Lingua.fnCaricaLingua(sSysLingua, 3)
        mnuLogIn.Text = Lingua.fnCaricaLingua(sSysLingua, 4)
        mnuEsci.Text = Lingua.fnCaricaLingua(sSysLingua, 5)

        CheckMasterFile()
    End Sub

    ''' <summary>
    ''' Leaves sMasterPsw empty when sMasterFile is missing; otherwise it loads the file into dsXml
    ''' and passes the "codice" value of the "record" table through fnCrypt. mnuLogIn_Click and
    ''' txtMasterPassword_KeyUp both treat an empty sMasterPsw as the sign that a new password is
    ''' being created.
    ''' </summary>
    Sub CheckMasterFile()
        sMasterPsw = ""
        If System.IO.File.Exists(sMasterFile) Then
            dsXml = New DataSet("XmlMasterDataFile")
            dsXml.ReadXml(sMasterFile)
            sMasterPsw = fnCrypt(dsXml.Tables("record").Rows(intI).Item("codice").ToString)
            dsXml.Dispose()
        End If

        txtMasterPassword.Text = ""
        ' The first-password label and the strength bar show only when no password was loaded.
        lblMasterPsw1.Visible = (sMasterPsw = "")
        pbarPsw.Visible = (sMasterPsw = "")

    End Sub

#Region "Menu"

    Sub mnuLogIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLogIn.Click

        Dim sPsw As String
        Dim XmlMasterw As XmlTextWriter
        sPsw = txtMasterPassword.Text

        ' An empty entry is cleared and ignored, so an empty password is never written.
        If sPsw = "" Then
            txtMasterPassword.Text = ""
        Else
            Select Case sMasterPsw
                ' First run: writes sMasterFile as an indented UTF-8 document holding a timestamp
                ' comment and one record/codice element with fnCrypt of the entry, then keeps the
                ' typed text in sMasterPsw.
                Case ""
                    XmlMasterw = New XmlTextWriter(sMasterFile, System.Text.Encoding.UTF8)
                    With XmlMasterw
                        .Formatting = Formatting.Indented
                        .WriteStartDocument(True)
                        .WriteComment(Now)
                        .WriteStartElement("record")
                        .WriteStartElement("codice")

                        .WriteString(fnCrypt(sPsw))
                        .WriteEndElement()
                        .WriteEndElement()

                        .Close()
                    End With
                    sMasterPsw = sPsw

                    ' sPsw was just copied into sMasterPsw, so this test holds and the dialog ends
                    ' with Yes.
                    If sPsw = sMasterPsw Then
                        Me.DialogResult = DialogResult.Yes
                    End If
                Case Else
                    ' A mismatch leaves DialogResult unset, so the form stays open for another
                    ' attempt.
                    If sPsw = sMasterPsw Then
                        Me.DialogResult = Windows.Forms.DialogResult.Yes
                    End If
            End Select
        End If
    End Sub

    Private Sub mnuEsci_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEsci.Click
        ' No tells the caller that the login was abandoned.
        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Close()
    End Sub

#End Region

#Region "Password Check"

    Private Sub txtMasterPassword_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMasterPassword.KeyUp
        ' Strength feedback runs only while a password is being created.
        If sMasterPsw = "" Then
            fnCalcolaPswEff(txtMasterPassword.Text)
        End If
    End Sub

    ''' <summary>
    ''' Scores 0 to 5, one point per rule. For example, "Abcdef12" earns points for length over 6,
    ''' mixed case, a digit and length of 8 or more, so it scores 4, the bar reads 80 and the colour
    ''' is LightGreen.
    ''' </summary>
    Sub fnCalcolaPswEff(ByVal sPsw As String)
        Dim score As Integer = 0

        'One point for a length greater than 6
        If sPsw.Length > 6 Then
            score += 1
        End If

        'Add a point if it has lowercase and uppercase char
        If Regex.IsMatch(sPsw, "[a-z]") And Regex.IsMatch(sPsw, "[A-Z]") Then
            score += 1
        End If

        'One point with at least one digit
        If (Regex.IsMatch(sPsw, "\d+")) Then
            score += 1
        End If

        'Add a point if it has a special char
        If (Regex.IsMatch(sPsw, "[!,@,#,$,%,^,&,*,?,_,~,-,/""]")) Then
            score += 1
        End If

        'Add a point if it length is >= 8 chars
        If (sPsw.Length >= 8) Then
            score += 1
        End If

        ' A full score of 5 fills the bar to 100.
        pbarPsw.Value = 20 * score
        pbarPsw.ForeColor = fnGetColor(score)
        txtMasterPassword.BackColor = fnGetColor(score)

    End Sub

    ''' <summary>
    ''' Maps scores 0 to 5 to colours from red to green. Any other score returns the default Color
    ''' value.
    ''' </summary>
    Private Function fnGetColor(ByVal score As Integer) As Color
        Dim scoreColor As Color
        Select Case score
            Case 0
                scoreColor = Color.Red
            Case 1
                scoreColor = Color.Orange
            Case 2
                scoreColor = Color.Yellow
            Case 3
                scoreColor = Color.GreenYellow
            Case 4
                scoreColor = Color.LightGreen
            Case 5
                scoreColor = Color.Green
        End Select


        Return (scoreColor)
    End Function

#End Region


End Class
