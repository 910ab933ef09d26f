<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private WithEvents MainMenu As System.Windows.Forms.MainMenu
    Friend WithEvents TabControlMain As System.Windows.Forms.TabControl
    Friend WithEvents TabPageInserire As System.Windows.Forms.TabPage
    Friend WithEvents btnInserire As System.Windows.Forms.Button
    Friend WithEvents txtCodice2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCodice1 As System.Windows.Forms.TextBox
    Friend WithEvents txtIdentificativo As System.Windows.Forms.TextBox
    Friend WithEvents lblCodice3 As System.Windows.Forms.Label
    Friend WithEvents lblCodice2 As System.Windows.Forms.Label
    Friend WithEvents lblCodice1 As System.Windows.Forms.Label
    Friend WithEvents TabPageEliminare As System.Windows.Forms.TabPage
    Friend WithEvents btnEliminare As System.Windows.Forms.Button
    Friend WithEvents lstEliminare As System.Windows.Forms.ListView
    Friend WithEvents lblEsistentiEliminare As System.Windows.Forms.Label
    Friend WithEvents TabPageRiepilogo As System.Windows.Forms.TabPage
    Friend WithEvents lblEsistentiRiepilogo As System.Windows.Forms.Label
    Friend WithEvents TabPageAbout As System.Windows.Forms.TabPage
    Friend WithEvents TextBoxLicenzaUso As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBoxAbout As System.Windows.Forms.PictureBox
    Friend WithEvents InputPanel As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents lvDettaglio As System.Windows.Forms.ListView
    Friend WithEvents lblIdentificativo As System.Windows.Forms.Label
    Friend WithEvents txtCodice3 As System.Windows.Forms.TextBox
    Friend WithEvents mnuResetPsw As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEsci As System.Windows.Forms.MenuItem

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.MainMenu = New System.Windows.Forms.MainMenu
        Me.mnuResetPsw = New System.Windows.Forms.MenuItem
        Me.mnuEsci = New System.Windows.Forms.MenuItem
        Me.TabControlMain = New System.Windows.Forms.TabControl
        Me.TabPageInserire = New System.Windows.Forms.TabPage
        Me.btnInserire = New System.Windows.Forms.Button
        Me.txtCodice3 = New System.Windows.Forms.TextBox
        Me.txtCodice2 = New System.Windows.Forms.TextBox
        Me.txtCodice1 = New System.Windows.Forms.TextBox
        Me.txtIdentificativo = New System.Windows.Forms.TextBox
        Me.lblCodice3 = New System.Windows.Forms.Label
        Me.lblCodice2 = New System.Windows.Forms.Label
        Me.lblCodice1 = New System.Windows.Forms.Label
        Me.lblIdentificativo = New System.Windows.Forms.Label
        Me.TabPageEliminare = New System.Windows.Forms.TabPage
        Me.btnEliminare = New System.Windows.Forms.Button
        Me.lstEliminare = New System.Windows.Forms.ListView
        Me.lblEsistentiEliminare = New System.Windows.Forms.Label
        Me.TabPageRiepilogo = New System.Windows.Forms.TabPage
        Me.lvDettaglio = New System.Windows.Forms.ListView
        Me.lblEsistentiRiepilogo = New System.Windows.Forms.Label
        Me.TabPageAbout = New System.Windows.Forms.TabPage
        Me.TextBoxLicenzaUso = New System.Windows.Forms.TextBox
        Me.LinkLabel = New System.Windows.Forms.LinkLabel
        Me.PictureBoxAbout = New System.Windows.Forms.PictureBox
        Me.InputPanel = New Microsoft.WindowsCE.Forms.InputPanel
        Me.TabControlMain.SuspendLayout()
        Me.TabPageInserire.SuspendLayout()
        Me.TabPageEliminare.SuspendLayout()
        Me.TabPageRiepilogo.SuspendLayout()
        Me.TabPageAbout.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu
        '
        Me.MainMenu.MenuItems.Add(Me.mnuResetPsw)
        Me.MainMenu.MenuItems.Add(Me.mnuEsci)
        '
        'mnuResetPsw
        '
        Me.mnuResetPsw.Text = "重置MasterPsw    "
        '
        'mnuEsci
        '
        Me.mnuEsci.Text = "Esci"
        '
        'TabControlMain
        '
        Me.TabControlMain.Controls.Add(Me.TabPageInserire)
        Me.TabControlMain.Controls.Add(Me.TabPageEliminare)
        Me.TabControlMain.Controls.Add(Me.TabPageRiepilogo)
        Me.TabControlMain.Controls.Add(Me.TabPageAbout)
        Me.TabControlMain.Location = New System.Drawing.Point(0, 0)
        Me.TabControlMain.Name = "TabControlMain"
        Me.TabControlMain.SelectedIndex = 0
        Me.TabControlMain.Size = New System.Drawing.Size(240, 268)
        Me.TabControlMain.TabIndex = 1
        '
        'TabPageInserire
        '
        Me.TabPageInserire.AutoScroll = True
        Me.TabPageInserire.Controls.Add(Me.btnInserire)
        Me.TabPageInserire.Controls.Add(Me.txtCodice3)
        Me.TabPageInserire.Controls.Add(Me.txtCodice2)
        Me.TabPageInserire.Controls.Add(Me.txtCodice1)
        Me.TabPageInserire.Controls.Add(Me.txtIdentificativo)
        Me.TabPageInserire.Controls.Add(Me.lblCodice3)
        Me.TabPageInserire.Controls.Add(Me.lblCodice2)
        Me.TabPageInserire.Controls.Add(Me.lblCodice1)
        Me.TabPageInserire.Controls.Add(Me.lblIdentificativo)
        Me.TabPageInserire.Location = New System.Drawing.Point(0, 0)
        Me.TabPageInserire.Name = "TabPageInserire"
        Me.TabPageInserire.Size = New System.Drawing.Size(240, 245)
        Me.TabPageInserire.Text = "Inserire"
        '
        'btnInserire
        '
        Me.btnInserire.Location = New System.Drawing.Point(8, 216)
        Me.btnInserire.Name = "btnInserire"
        Me.btnInserire.Size = New System.Drawing.Size(216, 20)
        Me.btnInserire.TabIndex = 15
        Me.btnInserire.Text = "Inserire"
        '
        'txtCodice3
        '
        Me.txtCodice3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtCodice3.Location = New System.Drawing.Point(8, 144)
        Me.txtCodice3.Name = "txtCodice3"
        Me.txtCodice3.Size = New System.Drawing.Size(216, 19)
        Me.txtCodice3.TabIndex = 14
        '
        'txtCodice2
        '
        Me.txtCodice2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtCodice2.Location = New System.Drawing.Point(8, 104)
        Me.txtCodice2.Name = "txtCodice2"
        Me.txtCodice2.Size = New System.Drawing.Size(216, 19)
        Me.txtCodice2.TabIndex = 13
        '
        'txtCodice1
        '
        Me.txtCodice1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtCodice1.Location = New System.Drawing.Point(8, 64)
        Me.txtCodice1.Name = "txtCodice1"
        Me.txtCodice1.Size = New System.Drawing.Size(216, 19)
        Me.txtCodice1.TabIndex = 12
        '
        'txtIdentificativo
        '
        Me.txtIdentificativo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtIdentificativo.Location = New System.Drawing.Point(8, 24)
        Me.txtIdentificativo.Name = "txtIdentificativo"
        Me.txtIdentificativo.Size = New System.Drawing.Size(216, 19)
        Me.txtIdentificativo.TabIndex = 11
        '
        'lblCodice3
        '
        Me.lblCodice3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblCodice3.Location = New System.Drawing.Point(8, 128)
        Me.lblCodice3.Name = "lblCodice3"
        Me.lblCodice3.Size = New System.Drawing.Size(80, 20)
        Me.lblCodice3.Text = "Codice #3"
        '
        'lblCodice2
        '
        Me.lblCodice2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblCodice2.Location = New System.Drawing.Point(8, 88)
        Me.lblCodice2.Name = "lblCodice2"
        Me.lblCodice2.Size = New System.Drawing.Size(80, 20)
        Me.lblCodice2.Text = "Codice #2"
        '
        'lblCodice1
        '
        Me.lblCodice1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblCodice1.Location = New System.Drawing.Point(8, 48)
        Me.lblCodice1.Name = "lblCodice1"
        Me.lblCodice1.Size = New System.Drawing.Size(80, 20)
        Me.lblCodice1.Text = "Codice #1"
        '
        'lblIdentificativo
        '
        Me.lblIdentificativo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblIdentificativo.Location = New System.Drawing.Point(8, 8)
        Me.lblIdentificativo.Name = "lblIdentificativo"
        Me.lblIdentificativo.Size = New System.Drawing.Size(100, 20)
        Me.lblIdentificativo.Text = "Identificativo"
        '
        'TabPageEliminare
        '
        Me.TabPageEliminare.AutoScroll = True
        Me.TabPageEliminare.Controls.Add(Me.btnEliminare)
        Me.TabPageEliminare.Controls.Add(Me.lstEliminare)
        Me.TabPageEliminare.Controls.Add(Me.lblEsistentiEliminare)
        Me.TabPageEliminare.Location = New System.Drawing.Point(0, 0)
        Me.TabPageEliminare.Name = "TabPageEliminare"
        Me.TabPageEliminare.Size = New System.Drawing.Size(240, 245)
        Me.TabPageEliminare.Text = "Rimuovere"
        '
        'btnEliminare
        '
        Me.btnEliminare.Location = New System.Drawing.Point(8, 216)
        Me.btnEliminare.Name = "btnEliminare"
        Me.btnEliminare.Size = New System.Drawing.Size(216, 20)
        Me.btnEliminare.TabIndex = 22
        Me.btnEliminare.Text = "Rimuovere"
        '
        'lstEliminare
        '
        Me.lstEliminare.CheckBoxes = True
        Me.lstEliminare.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lstEliminare.Location = New System.Drawing.Point(8, 24)
        Me.lstEliminare.Name = "lstEliminare"
        Me.lstEliminare.Size = New System.Drawing.Size(216, 184)
        Me.lstEliminare.TabIndex = 21
        Me.lstEliminare.View = System.Windows.Forms.View.List
        '
        'lblEsistentiEliminare
        '
        Me.lblEsistentiEliminare.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblEsistentiEliminare.Location = New System.Drawing.Point(8, 8)
        Me.lblEsistentiEliminare.Name = "lblEsistentiEliminare"
        Me.lblEsistentiEliminare.Size = New System.Drawing.Size(216, 20)
        Me.lblEsistentiEliminare.Text = "Dati Esistenti"
        '
        'TabPageRiepilogo
        '
        Me.TabPageRiepilogo.AutoScroll = True
        Me.TabPageRiepilogo.Controls.Add(Me.lvDettaglio)
        Me.TabPageRiepilogo.Controls.Add(Me.lblEsistentiRiepilogo)
        Me.TabPageRiepilogo.Location = New System.Drawing.Point(0, 0)
        Me.TabPageRiepilogo.Name = "TabPageRiepilogo"
        Me.TabPageRiepilogo.Size = New System.Drawing.Size(240, 245)
        Me.TabPageRiepilogo.Text = "Riepilogo"
        '
        'lvDettaglio
        '
        Me.lvDettaglio.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lvDettaglio.FullRowSelect = True
        Me.lvDettaglio.Location = New System.Drawing.Point(8, 24)
        Me.lvDettaglio.Name = "lvDettaglio"
        Me.lvDettaglio.Size = New System.Drawing.Size(216, 208)
        Me.lvDettaglio.TabIndex = 31
        Me.lvDettaglio.View = System.Windows.Forms.View.Details
        '
        'lblEsistentiRiepilogo
        '
        Me.lblEsistentiRiepilogo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblEsistentiRiepilogo.Location = New System.Drawing.Point(8, 8)
        Me.lblEsistentiRiepilogo.Name = "lblEsistentiRiepilogo"
        Me.lblEsistentiRiepilogo.Size = New System.Drawing.Size(216, 20)
        Me.lblEsistentiRiepilogo.Text = "Dati Esistenti"
        '
        'TabPageAbout
        '
        Me.TabPageAbout.AutoScroll = True
        Me.TabPageAbout.Controls.Add(Me.TextBoxLicenzaUso)
        Me.TabPageAbout.Controls.Add(Me.LinkLabel)
        Me.TabPageAbout.Controls.Add(Me.PictureBoxAbout)
        Me.TabPageAbout.Location = New System.Drawing.Point(0, 0)
        Me.TabPageAbout.Name = "TabPageAbout"
        Me.TabPageAbout.Size = New System.Drawing.Size(240, 245)
        Me.TabPageAbout.Text = "Info"
        '
        'TextBoxLicenzaUso
        '
        Me.TextBoxLicenzaUso.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxLicenzaUso.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxLicenzaUso.Location = New System.Drawing.Point(32, 40)
        Me.TextBoxLicenzaUso.Multiline = True
        Me.TextBoxLicenzaUso.Name = "TextBoxLicenzaUso"
        Me.TextBoxLicenzaUso.ReadOnly = True
        Me.TextBoxLicenzaUso.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxLicenzaUso.Size = New System.Drawing.Size(192, 192)
        Me.TextBoxLicenzaUso.TabIndex = 41
        '
        'LinkLabel
        '
        Me.LinkLabel.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.LinkLabel.Location = New System.Drawing.Point(32, 8)
        Me.LinkLabel.Name = "LinkLabel"
        Me.LinkLabel.Size = New System.Drawing.Size(192, 32)
        Me.LinkLabel.TabIndex = 11
        Me.LinkLabel.Text = "LinkLabel1"
        Me.LinkLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictureBoxAbout
        '
        Me.PictureBoxAbout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBoxAbout.Image = CType(resources.GetObject("PictureBoxAbout.Image"), System.Drawing.Image)
        Me.PictureBoxAbout.Location = New System.Drawing.Point(0, 0)
        Me.PictureBoxAbout.Name = "PictureBoxAbout"
        Me.PictureBoxAbout.Size = New System.Drawing.Size(240, 245)
        Me.PictureBoxAbout.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.TabControlMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu
        Me.MinimizeBox = False
        Me.Name = "frmMain"
        Me.Text = "IdCode"
        Me.TabControlMain.ResumeLayout(False)
        Me.TabPageInserire.ResumeLayout(False)
        Me.TabPageEliminare.ResumeLayout(False)
        Me.TabPageRiepilogo.ResumeLayout(False)
        Me.TabPageAbout.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
