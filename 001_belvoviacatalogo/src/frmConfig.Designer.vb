<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfig
    Inherits belvovia.controles.frmBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents lblBaseDatos As System.Windows.Forms.Label
    Friend WithEvents txtBaseDatos As System.Windows.Forms.TextBox
    Friend WithEvents lblIdioma As System.Windows.Forms.Label
    Friend WithEvents cmbIdioma As System.Windows.Forms.ComboBox
    Friend WithEvents lblcabecera As System.Windows.Forms.Label
    Friend WithEvents txtcabecera As System.Windows.Forms.TextBox
    Friend WithEvents lblpie As System.Windows.Forms.Label
    Friend WithEvents txtpie As System.Windows.Forms.TextBox
    Friend WithEvents lblSMTPserver As System.Windows.Forms.Label
    Friend WithEvents txtSMTPserver As System.Windows.Forms.TextBox
    Friend WithEvents lblSMTPcta As System.Windows.Forms.Label
    Friend WithEvents txtSMTPcta As System.Windows.Forms.TextBox
    Friend WithEvents lblSMTPpass As System.Windows.Forms.Label
    Friend WithEvents txtSMTPpass As System.Windows.Forms.TextBox
    Friend WithEvents lblMAILcc As System.Windows.Forms.Label
    Friend WithEvents txtMAILcc As System.Windows.Forms.TextBox
    Friend WithEvents lblRemiteCC As System.Windows.Forms.Label
    Friend WithEvents txtRemiteCC As System.Windows.Forms.TextBox
    Friend WithEvents lblPROXYserver As System.Windows.Forms.Label
    Friend WithEvents txtPROXYserver As System.Windows.Forms.TextBox
    Friend WithEvents lblPROXYport As System.Windows.Forms.Label
    Friend WithEvents txtPROXYport As System.Windows.Forms.TextBox
    Friend WithEvents lblPROXYuser As System.Windows.Forms.Label
    Friend WithEvents txtPROXYuser As System.Windows.Forms.TextBox
    Friend WithEvents lblPROXYpass As System.Windows.Forms.Label
    Friend WithEvents txtPROXYpass As System.Windows.Forms.TextBox
    Friend WithEvents btnBuscaDB As System.Windows.Forms.Button
    Friend WithEvents chkPROXY As System.Windows.Forms.CheckBox
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblBaseDatos = New System.Windows.Forms.Label()
        Me.txtBaseDatos = New System.Windows.Forms.TextBox()
        Me.lblIdioma = New System.Windows.Forms.Label()
        Me.cmbIdioma = New System.Windows.Forms.ComboBox()
        Me.lblcabecera = New System.Windows.Forms.Label()
        Me.txtcabecera = New System.Windows.Forms.TextBox()
        Me.lblpie = New System.Windows.Forms.Label()
        Me.txtpie = New System.Windows.Forms.TextBox()
        Me.lblSMTPserver = New System.Windows.Forms.Label()
        Me.txtSMTPserver = New System.Windows.Forms.TextBox()
        Me.lblSMTPcta = New System.Windows.Forms.Label()
        Me.txtSMTPcta = New System.Windows.Forms.TextBox()
        Me.lblSMTPpass = New System.Windows.Forms.Label()
        Me.txtSMTPpass = New System.Windows.Forms.TextBox()
        Me.lblMAILcc = New System.Windows.Forms.Label()
        Me.txtMAILcc = New System.Windows.Forms.TextBox()
        Me.lblRemiteCC = New System.Windows.Forms.Label()
        Me.txtRemiteCC = New System.Windows.Forms.TextBox()
        Me.lblPROXYserver = New System.Windows.Forms.Label()
        Me.txtPROXYserver = New System.Windows.Forms.TextBox()
        Me.lblPROXYport = New System.Windows.Forms.Label()
        Me.txtPROXYport = New System.Windows.Forms.TextBox()
        Me.lblPROXYuser = New System.Windows.Forms.Label()
        Me.txtPROXYuser = New System.Windows.Forms.TextBox()
        Me.lblPROXYpass = New System.Windows.Forms.Label()
        Me.txtPROXYpass = New System.Windows.Forms.TextBox()
        Me.btnBuscaDB = New System.Windows.Forms.Button()
        Me.chkPROXY = New System.Windows.Forms.CheckBox()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.pnTotal.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.Controls.Add(Me.lblBaseDatos)
        Me.pnTotal.Controls.Add(Me.txtBaseDatos)
        Me.pnTotal.Controls.Add(Me.lblIdioma)
        Me.pnTotal.Controls.Add(Me.cmbIdioma)
        Me.pnTotal.Controls.Add(Me.lblcabecera)
        Me.pnTotal.Controls.Add(Me.txtcabecera)
        Me.pnTotal.Controls.Add(Me.lblpie)
        Me.pnTotal.Controls.Add(Me.txtpie)
        Me.pnTotal.Controls.Add(Me.lblSMTPserver)
        Me.pnTotal.Controls.Add(Me.txtSMTPserver)
        Me.pnTotal.Controls.Add(Me.lblSMTPcta)
        Me.pnTotal.Controls.Add(Me.txtSMTPcta)
        Me.pnTotal.Controls.Add(Me.lblSMTPpass)
        Me.pnTotal.Controls.Add(Me.txtSMTPpass)
        Me.pnTotal.Controls.Add(Me.lblMAILcc)
        Me.pnTotal.Controls.Add(Me.txtMAILcc)
        Me.pnTotal.Controls.Add(Me.lblRemiteCC)
        Me.pnTotal.Controls.Add(Me.txtRemiteCC)
        Me.pnTotal.Controls.Add(Me.lblPROXYserver)
        Me.pnTotal.Controls.Add(Me.txtPROXYserver)
        Me.pnTotal.Controls.Add(Me.lblPROXYport)
        Me.pnTotal.Controls.Add(Me.txtPROXYport)
        Me.pnTotal.Controls.Add(Me.lblPROXYuser)
        Me.pnTotal.Controls.Add(Me.txtPROXYuser)
        Me.pnTotal.Controls.Add(Me.lblPROXYpass)
        Me.pnTotal.Controls.Add(Me.txtPROXYpass)
        Me.pnTotal.Controls.Add(Me.btnBuscaDB)
        Me.pnTotal.Controls.Add(Me.chkPROXY)
        Me.pnTotal.Controls.Add(Me.btnAceptar)
        Me.pnTotal.Controls.Add(Me.btnCancelar)
        Me.pnTotal.Size = New System.Drawing.Size(440, 540)
        '
        'lblBaseDatos
        '
        Me.lblBaseDatos.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBaseDatos.Location = New System.Drawing.Point(10, 13)
        Me.lblBaseDatos.Name = "lblBaseDatos"
        Me.lblBaseDatos.Size = New System.Drawing.Size(380, 15)
        Me.lblBaseDatos.Text = "Network database (empty: local)"
        '
        'txtBaseDatos
        '
        Me.txtBaseDatos.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBaseDatos.Location = New System.Drawing.Point(10, 30)
        Me.txtBaseDatos.Name = "txtBaseDatos"
        Me.txtBaseDatos.Size = New System.Drawing.Size(380, 21)
        Me.txtBaseDatos.TabIndex = 1
        Me.txtBaseDatos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        'lblIdioma
        '
        Me.lblIdioma.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIdioma.Location = New System.Drawing.Point(10, 63)
        Me.lblIdioma.Name = "lblIdioma"
        Me.lblIdioma.Size = New System.Drawing.Size(100, 15)
        Me.lblIdioma.Text = "Language"
        '
        'cmbIdioma
        '
        Me.cmbIdioma.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbIdioma.Location = New System.Drawing.Point(10, 80)
        Me.cmbIdioma.Name = "cmbIdioma"
        Me.cmbIdioma.Size = New System.Drawing.Size(100, 21)
        Me.cmbIdioma.TabIndex = 2
        Me.cmbIdioma.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIdioma.Items.AddRange(New Object() {"DE", "EN", "ES", "FR", "IT", "HU", "NL", "PL"})
        '
        'lblcabecera
        '
        Me.lblcabecera.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcabecera.Location = New System.Drawing.Point(10, 113)
        Me.lblcabecera.Name = "lblcabecera"
        Me.lblcabecera.Size = New System.Drawing.Size(380, 15)
        Me.lblcabecera.Text = "Print header"
        '
        'txtcabecera
        '
        Me.txtcabecera.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcabecera.Location = New System.Drawing.Point(10, 130)
        Me.txtcabecera.Name = "txtcabecera"
        Me.txtcabecera.Size = New System.Drawing.Size(380, 40)
        Me.txtcabecera.TabIndex = 3
        Me.txtcabecera.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtcabecera.Multiline = True
        '
        'lblpie
        '
        Me.lblpie.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpie.Location = New System.Drawing.Point(10, 178)
        Me.lblpie.Name = "lblpie"
        Me.lblpie.Size = New System.Drawing.Size(380, 15)
        Me.lblpie.Text = "Print footer"
        '
        'txtpie
        '
        Me.txtpie.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpie.Location = New System.Drawing.Point(10, 195)
        Me.txtpie.Name = "txtpie"
        Me.txtpie.Size = New System.Drawing.Size(380, 40)
        Me.txtpie.TabIndex = 4
        Me.txtpie.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtpie.Multiline = True
        '
        'lblSMTPserver
        '
        Me.lblSMTPserver.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSMTPserver.Location = New System.Drawing.Point(10, 243)
        Me.lblSMTPserver.Name = "lblSMTPserver"
        Me.lblSMTPserver.Size = New System.Drawing.Size(185, 15)
        Me.lblSMTPserver.Text = "SMTP server"
        '
        'txtSMTPserver
        '
        Me.txtSMTPserver.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSMTPserver.Location = New System.Drawing.Point(10, 260)
        Me.txtSMTPserver.Name = "txtSMTPserver"
        Me.txtSMTPserver.Size = New System.Drawing.Size(185, 21)
        Me.txtSMTPserver.TabIndex = 5
        Me.txtSMTPserver.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        'lblSMTPcta
        '
        Me.lblSMTPcta.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSMTPcta.Location = New System.Drawing.Point(205, 243)
        Me.lblSMTPcta.Name = "lblSMTPcta"
        Me.lblSMTPcta.Size = New System.Drawing.Size(185, 15)
        Me.lblSMTPcta.Text = "Mail account"
        '
        'txtSMTPcta
        '
        Me.txtSMTPcta.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSMTPcta.Location = New System.Drawing.Point(205, 260)
        Me.txtSMTPcta.Name = "txtSMTPcta"
        Me.txtSMTPcta.Size = New System.Drawing.Size(185, 21)
        Me.txtSMTPcta.TabIndex = 6
        Me.txtSMTPcta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        'lblSMTPpass
        '
        Me.lblSMTPpass.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSMTPpass.Location = New System.Drawing.Point(10, 288)
        Me.lblSMTPpass.Name = "lblSMTPpass"
        Me.lblSMTPpass.Size = New System.Drawing.Size(185, 15)
        Me.lblSMTPpass.Text = "Mail password"
        '
        'txtSMTPpass
        '
        Me.txtSMTPpass.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSMTPpass.Location = New System.Drawing.Point(10, 305)
        Me.txtSMTPpass.Name = "txtSMTPpass"
        Me.txtSMTPpass.Size = New System.Drawing.Size(185, 21)
        Me.txtSMTPpass.TabIndex = 7
        Me.txtSMTPpass.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSMTPpass.UseSystemPasswordChar = True
        '
        'lblMAILcc
        '
        Me.lblMAILcc.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMAILcc.Location = New System.Drawing.Point(205, 288)
        Me.lblMAILcc.Name = "lblMAILcc"
        Me.lblMAILcc.Size = New System.Drawing.Size(185, 15)
        Me.lblMAILcc.Text = "Mail copy to"
        '
        'txtMAILcc
        '
        Me.txtMAILcc.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMAILcc.Location = New System.Drawing.Point(205, 305)
        Me.txtMAILcc.Name = "txtMAILcc"
        Me.txtMAILcc.Size = New System.Drawing.Size(185, 21)
        Me.txtMAILcc.TabIndex = 8
        Me.txtMAILcc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        'lblRemiteCC
        '
        Me.lblRemiteCC.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemiteCC.Location = New System.Drawing.Point(10, 333)
        Me.lblRemiteCC.Name = "lblRemiteCC"
        Me.lblRemiteCC.Size = New System.Drawing.Size(185, 15)
        Me.lblRemiteCC.Text = "Sender copy"
        '
        'txtRemiteCC
        '
        Me.txtRemiteCC.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemiteCC.Location = New System.Drawing.Point(10, 350)
        Me.txtRemiteCC.Name = "txtRemiteCC"
        Me.txtRemiteCC.Size = New System.Drawing.Size(185, 21)
        Me.txtRemiteCC.TabIndex = 9
        Me.txtRemiteCC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        'lblPROXYserver
        '
        Me.lblPROXYserver.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPROXYserver.Location = New System.Drawing.Point(10, 403)
        Me.lblPROXYserver.Name = "lblPROXYserver"
        Me.lblPROXYserver.Size = New System.Drawing.Size(185, 15)
        Me.lblPROXYserver.Text = "Proxy server"
        '
        'txtPROXYserver
        '
        Me.txtPROXYserver.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPROXYserver.Location = New System.Drawing.Point(10, 420)
        Me.txtPROXYserver.Name = "txtPROXYserver"
        Me.txtPROXYserver.Size = New System.Drawing.Size(185, 21)
        Me.txtPROXYserver.TabIndex = 10
        Me.txtPROXYserver.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        'lblPROXYport
        '
        Me.lblPROXYport.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPROXYport.Location = New System.Drawing.Point(205, 403)
        Me.lblPROXYport.Name = "lblPROXYport"
        Me.lblPROXYport.Size = New System.Drawing.Size(185, 15)
        Me.lblPROXYport.Text = "Proxy port"
        '
        'txtPROXYport
        '
        Me.txtPROXYport.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPROXYport.Location = New System.Drawing.Point(205, 420)
        Me.txtPROXYport.Name = "txtPROXYport"
        Me.txtPROXYport.Size = New System.Drawing.Size(185, 21)
        Me.txtPROXYport.TabIndex = 11
        Me.txtPROXYport.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        'lblPROXYuser
        '
        Me.lblPROXYuser.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPROXYuser.Location = New System.Drawing.Point(10, 448)
        Me.lblPROXYuser.Name = "lblPROXYuser"
        Me.lblPROXYuser.Size = New System.Drawing.Size(185, 15)
        Me.lblPROXYuser.Text = "Proxy user"
        '
        'txtPROXYuser
        '
        Me.txtPROXYuser.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPROXYuser.Location = New System.Drawing.Point(10, 465)
        Me.txtPROXYuser.Name = "txtPROXYuser"
        Me.txtPROXYuser.Size = New System.Drawing.Size(185, 21)
        Me.txtPROXYuser.TabIndex = 12
        Me.txtPROXYuser.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        'lblPROXYpass
        '
        Me.lblPROXYpass.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPROXYpass.Location = New System.Drawing.Point(205, 448)
        Me.lblPROXYpass.Name = "lblPROXYpass"
        Me.lblPROXYpass.Size = New System.Drawing.Size(185, 15)
        Me.lblPROXYpass.Text = "Proxy password"
        '
        'txtPROXYpass
        '
        Me.txtPROXYpass.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPROXYpass.Location = New System.Drawing.Point(205, 465)
        Me.txtPROXYpass.Name = "txtPROXYpass"
        Me.txtPROXYpass.Size = New System.Drawing.Size(185, 21)
        Me.txtPROXYpass.TabIndex = 13
        Me.txtPROXYpass.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPROXYpass.UseSystemPasswordChar = True
        '
        'btnBuscaDB
        '
        Me.btnBuscaDB.BackColor = System.Drawing.Color.Gray
        Me.btnBuscaDB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBuscaDB.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscaDB.ForeColor = System.Drawing.Color.White
        Me.btnBuscaDB.Location = New System.Drawing.Point(395, 29)
        Me.btnBuscaDB.Name = "btnBuscaDB"
        Me.btnBuscaDB.Size = New System.Drawing.Size(30, 22)
        Me.btnBuscaDB.TabIndex = 50
        Me.btnBuscaDB.Text = "..."
        Me.btnBuscaDB.UseVisualStyleBackColor = False
        '
        'chkPROXY
        '
        Me.chkPROXY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPROXY.Location = New System.Drawing.Point(10, 380)
        Me.chkPROXY.Name = "chkPROXY"
        Me.chkPROXY.Size = New System.Drawing.Size(380, 20)
        Me.chkPROXY.TabIndex = 20
        Me.chkPROXY.Text = "Use a proxy"
        '
        'btnAceptar
        '
        Me.btnAceptar.BackColor = System.Drawing.Color.Gray
        Me.btnAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAceptar.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.ForeColor = System.Drawing.Color.White
        Me.btnAceptar.Location = New System.Drawing.Point(100, 505)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(88, 22)
        Me.btnAceptar.TabIndex = 50
        Me.btnAceptar.Text = "Ok"
        Me.btnAceptar.UseVisualStyleBackColor = False
        '
        'btnCancelar
        '
        Me.btnCancelar.BackColor = System.Drawing.Color.Gray
        Me.btnCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancelar.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.ForeColor = System.Drawing.Color.White
        Me.btnCancelar.Location = New System.Drawing.Point(250, 505)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(88, 22)
        Me.btnCancelar.TabIndex = 50
        Me.btnCancelar.Text = "Cancel"
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'miTitulo
        '
        Me.miTitulo.Text = "Settings"
        '
        'frmConfig
        '
        Me.AcceptButton = Me.btnAceptar
        Me.CancelButton = Me.btnCancelar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(440, 540)
        Me.Name = "frmConfig"
        Me.Text = "Settings"
        Me.pnTotal.ResumeLayout(False)
        Me.pnTotal.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
