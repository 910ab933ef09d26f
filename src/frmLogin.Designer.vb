<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer
    Private mainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents txtMasterPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblEtichetta As System.Windows.Forms.Label
    Friend WithEvents mnuLogIn As System.Windows.Forms.MenuItem
    Friend WithEvents lblMasterPsw1 As System.Windows.Forms.Label
    Friend WithEvents lblMasterPsw2 As System.Windows.Forms.Label
    Friend WithEvents mnuEsci As System.Windows.Forms.MenuItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents pbarPsw As System.Windows.Forms.ProgressBar

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogin))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.mnuLogIn = New System.Windows.Forms.MenuItem()
        Me.mnuEsci = New System.Windows.Forms.MenuItem()
        Me.txtMasterPassword = New System.Windows.Forms.TextBox()
        Me.lblEtichetta = New System.Windows.Forms.Label()
        Me.lblMasterPsw1 = New System.Windows.Forms.Label()
        Me.lblMasterPsw2 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.pbarPsw = New System.Windows.Forms.ProgressBar()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.mnuLogIn)
        Me.mainMenu1.MenuItems.Add(Me.mnuEsci)
        '
        'mnuLogIn
        '
        Me.mnuLogIn.Text = "Accedi"
        '
        'mnuEsci
        '
        Me.mnuEsci.Text = "Esci"
        '
        'txtMasterPassword
        '
        Me.txtMasterPassword.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtMasterPassword.Location = New System.Drawing.Point(8, 48)
        Me.txtMasterPassword.Name = "txtMasterPassword"
        Me.txtMasterPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtMasterPassword.Size = New System.Drawing.Size(216, 19)
        Me.txtMasterPassword.TabIndex = 13
        '
        'lblEtichetta
        '
        Me.lblEtichetta.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblEtichetta.Location = New System.Drawing.Point(8, 32)
        Me.lblEtichetta.Name = "lblEtichetta"
        Me.lblEtichetta.Size = New System.Drawing.Size(100, 20)
        Me.lblEtichetta.Text = "管理员密码          "
        '
        'lblMasterPsw1
        '
        Me.lblMasterPsw1.BackColor = System.Drawing.Color.White
        Me.lblMasterPsw1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblMasterPsw1.Location = New System.Drawing.Point(8, 88)
        Me.lblMasterPsw1.Name = "lblMasterPsw1"
        Me.lblMasterPsw1.Size = New System.Drawing.Size(216, 16)
        Me.lblMasterPsw1.Text = "Master Password NON trovata"
        Me.lblMasterPsw1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblMasterPsw1.Visible = False
        '
        'lblMasterPsw2
        '
        Me.lblMasterPsw2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblMasterPsw2.BackColor = System.Drawing.Color.White
        Me.lblMasterPsw2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblMasterPsw2.Location = New System.Drawing.Point(8, 160)
        Me.lblMasterPsw2.Name = "lblMasterPsw2"
        Me.lblMasterPsw2.Size = New System.Drawing.Size(216, 104)
        Me.lblMasterPsw2.Text = "Per garantire una protezione dei dati inserisci la password." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Verrà richiesta ad ogni acce" & _
            "sso al programma." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Potrai cambiarla in seguito cliccando su" & _
            "l menù Reset MasterPsw."
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(168, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(56, 40)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        '
        'pbarPsw
        '
        Me.pbarPsw.Location = New System.Drawing.Point(8, 72)
        Me.pbarPsw.Name = "pbarPsw"
        Me.pbarPsw.Size = New System.Drawing.Size(216, 8)
        '
        'frmLogin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.pbarPsw)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblMasterPsw2)
        Me.Controls.Add(Me.lblMasterPsw1)
        Me.Controls.Add(Me.txtMasterPassword)
        Me.Controls.Add(Me.lblEtichetta)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.mainMenu1
        Me.MinimizeBox = False
        Me.Name = "frmLogin"
        Me.Text = "IdCode LogIn"
        Me.ResumeLayout(False)

    End Sub

End Class
