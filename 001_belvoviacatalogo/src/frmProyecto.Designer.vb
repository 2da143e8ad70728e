Partial Class frmProyecto
    Inherits belvovia.controles.frmBase

    Friend WithEvents txtMovil_C As System.Windows.Forms.TextBox
    Friend WithEvents txtCPais_C As System.Windows.Forms.TextBox
    Friend WithEvents txtPais_C As System.Windows.Forms.TextBox
    Friend WithEvents txtMachtCode_C As System.Windows.Forms.TextBox
    Friend WithEvents txtMail_C As System.Windows.Forms.TextBox
    Friend WithEvents txtTelefono_C As System.Windows.Forms.TextBox
    Friend WithEvents txtFax_C As System.Windows.Forms.TextBox
    Friend WithEvents txtNombre_C As System.Windows.Forms.TextBox
    Friend WithEvents txtCP_C As System.Windows.Forms.TextBox
    Friend WithEvents txtDireccion_c As System.Windows.Forms.TextBox
    Friend WithEvents txtPoblacion_C As System.Windows.Forms.TextBox
    Friend WithEvents txtProvincia_c As System.Windows.Forms.TextBox
    Friend WithEvents lblCPais As System.Windows.Forms.Label
    Friend WithEvents lblPais As System.Windows.Forms.Label
    Friend WithEvents lblFecha As System.Windows.Forms.Label
    Friend WithEvents lblProyecto As System.Windows.Forms.Label
    Friend WithEvents lblProvincia As System.Windows.Forms.Label
    Friend WithEvents lblDireccion As System.Windows.Forms.Label
    Friend WithEvents lblNombre As System.Windows.Forms.Label
    Friend WithEvents lblCP As System.Windows.Forms.Label
    Friend WithEvents lblPoblacion As System.Windows.Forms.Label
    Friend WithEvents lblObservaciones As System.Windows.Forms.Label
    Friend WithEvents lblAp_c As System.Windows.Forms.Label
    Friend WithEvents lblCPAP_c As System.Windows.Forms.Label
    Friend WithEvents lblMovil_C As System.Windows.Forms.Label
    Friend WithEvents lblMachtcode_C As System.Windows.Forms.Label
    Friend WithEvents lblMail_C As System.Windows.Forms.Label
    Friend WithEvents lblTfono_C As System.Windows.Forms.Label
    Friend WithEvents lblFax_C As System.Windows.Forms.Label
    Friend WithEvents lblProvincia_C As System.Windows.Forms.Label
    Friend WithEvents lblDireccion_C As System.Windows.Forms.Label
    Friend WithEvents lblNombre_C As System.Windows.Forms.Label
    Friend WithEvents lblCP_C As System.Windows.Forms.Label
    Friend WithEvents lblPoblacion_C As System.Windows.Forms.Label
    Friend WithEvents lblDespro As System.Windows.Forms.Label
    Friend WithEvents lbLineasPro As System.Windows.Forms.Label

    Friend WithEvents lblPais_C As System.Windows.Forms.Label
    Friend WithEvents lblCPais_C As System.Windows.Forms.Label
    Friend WithEvents lblDatosProyecto As System.Windows.Forms.Label
    Friend WithEvents lblDatosCliente As System.Windows.Forms.Label
    Friend WithEvents txtAP_C As System.Windows.Forms.TextBox

    Friend WithEvents lblPro As System.Windows.Forms.Label

    Friend WithEvents lblCli As System.Windows.Forms.Label
    Friend WithEvents lblMatchcode As System.Windows.Forms.Label

    Friend WithEvents tbProyecto As System.Windows.Forms.ToolBar


    Friend WithEvents btnProNuevo As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnProBusca As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnProModifica As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnProBorra As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnProImprime As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnProDocumenta As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnProGraba As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnProCancela As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnProSalir As System.Windows.Forms.ToolBarButton
    Friend WithEvents a As System.Windows.Forms.ToolBarButton
    Friend WithEvents c As System.Windows.Forms.ToolBarButton
    Friend WithEvents b As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbLineas As System.Windows.Forms.ToolBar
    Friend WithEvents btnLinNuevo As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnLinCalculo As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnLinModifica As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnLinBorra As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnProExporta As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnProImporta As System.Windows.Forms.ToolBarButton
    Friend WithEvents d As System.Windows.Forms.ToolBarButton
    Friend WithEvents lblTecnico As System.Windows.Forms.Label
End Class
