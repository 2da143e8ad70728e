<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDescargaDoc
	Inherits belvovia.controles.frmBase

	'Form reemplaza a Dispose para limpiar la lista de componentes.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Requerido por el Diseñador de Windows Forms
	Private components As System.ComponentModel.IContainer

	'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
	'Se puede modificar usando el Diseñador de Windows Forms.  
	'No lo modifique con el editor de código.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.miBarra = New belvovia.controles.miBarra()
		Me.lblSave = New System.Windows.Forms.Label()
		Me.lblDownload = New System.Windows.Forms.Label()
		Me.lblFileSize = New System.Windows.Forms.Label()
		Me.lblSpeed = New System.Windows.Forms.Label()
		Me.lblMensaje = New System.Windows.Forms.Label()
		Me.btnCancel = New System.Windows.Forms.Button()
		Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
		Me.pnTotal.SuspendLayout()
		Me.SuspendLayout()
		'
		'pnTotal
		'
		Me.pnTotal.Controls.Add(Me.btnCancel)
		Me.pnTotal.Controls.Add(Me.lblMensaje)
		Me.pnTotal.Controls.Add(Me.lblSave)
		Me.pnTotal.Controls.Add(Me.lblDownload)
		Me.pnTotal.Controls.Add(Me.lblFileSize)
		Me.pnTotal.Controls.Add(Me.lblSpeed)
		Me.pnTotal.Controls.Add(Me.miBarra)
		Me.pnTotal.Size = New System.Drawing.Size(565, 207)
		'
		'miBarra
		'
		Me.miBarra.BackColor = System.Drawing.Color.White
		Me.miBarra.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.miBarra.Location = New System.Drawing.Point(7, 154)
		Me.miBarra.Name = "miBarra"
		Me.miBarra.Size = New System.Drawing.Size(552, 20)
		Me.miBarra.TabIndex = 0
		'
		'lblSave
		'
		Me.lblSave.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSave.ForeColor = System.Drawing.Color.DimGray
		Me.lblSave.Location = New System.Drawing.Point(7, 47)
		Me.lblSave.Name = "lblSave"
		Me.lblSave.Size = New System.Drawing.Size(547, 41)
		Me.lblSave.TabIndex = 12
		Me.lblSave.Text = "Save to:"
		'
		'lblDownload
		'
		Me.lblDownload.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDownload.ForeColor = System.Drawing.Color.DimGray
		Me.lblDownload.Location = New System.Drawing.Point(7, 12)
		Me.lblDownload.Name = "lblDownload"
		Me.lblDownload.Size = New System.Drawing.Size(547, 33)
		Me.lblDownload.TabIndex = 11
		Me.lblDownload.Text = "Downloading:"
		'
		'lblFileSize
		'
		Me.lblFileSize.AutoSize = True
		Me.lblFileSize.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblFileSize.ForeColor = System.Drawing.Color.DimGray
		Me.lblFileSize.Location = New System.Drawing.Point(7, 100)
		Me.lblFileSize.Name = "lblFileSize"
		Me.lblFileSize.Size = New System.Drawing.Size(48, 13)
		Me.lblFileSize.TabIndex = 10
		Me.lblFileSize.Text = "File size:"
		'
		'lblSpeed
		'
		Me.lblSpeed.AutoSize = True
		Me.lblSpeed.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSpeed.ForeColor = System.Drawing.Color.DimGray
		Me.lblSpeed.Location = New System.Drawing.Point(237, 100)
		Me.lblSpeed.Name = "lblSpeed"
		Me.lblSpeed.Size = New System.Drawing.Size(90, 13)
		Me.lblSpeed.TabIndex = 9
		Me.lblSpeed.Text = "Download speed:"
		'
		'lblMensaje
		'
		Me.lblMensaje.AutoSize = True
		Me.lblMensaje.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.lblMensaje.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMensaje.ForeColor = System.Drawing.Color.DimGray
		Me.lblMensaje.Location = New System.Drawing.Point(7, 128)
		Me.lblMensaje.Name = "lblMensaje"
		Me.lblMensaje.Size = New System.Drawing.Size(24, 14)
		Me.lblMensaje.TabIndex = 13
		Me.lblMensaje.Text = "Msj"
		'
		'btnCancel
		'
		Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnCancel.ForeColor = System.Drawing.Color.DimGray
		Me.btnCancel.Location = New System.Drawing.Point(245, 181)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.Size = New System.Drawing.Size(75, 22)
		Me.btnCancel.TabIndex = 17
		Me.btnCancel.Text = "Cancel"
		Me.btnCancel.UseVisualStyleBackColor = True
		'
		'BackgroundWorker1
		'
		Me.BackgroundWorker1.WorkerReportsProgress = True
		Me.BackgroundWorker1.WorkerSupportsCancellation = True
		'
		'frmDescargaDoc
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.ClientSize = New System.Drawing.Size(575, 234)
		Me.Name = "frmDescargaDoc"
		Me.pnTotal.ResumeLayout(False)
		Me.pnTotal.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents miBarra As belvovia.controles.miBarra
	Friend WithEvents lblSave As System.Windows.Forms.Label
	Friend WithEvents lblDownload As System.Windows.Forms.Label
	Friend WithEvents lblFileSize As System.Windows.Forms.Label
	Friend WithEvents lblSpeed As System.Windows.Forms.Label
	Friend WithEvents lblMensaje As System.Windows.Forms.Label
	Friend WithEvents btnCancel As System.Windows.Forms.Button
	Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker

End Class
