Option Compare Text
Imports belvovia.controles.comun

''' <summary>
''' The MINOPAB mino screen (plate, frame, connection, accessories): frmMINODSX with the
''' calculator ZenlaToC.Mino.clsMINOPAB and its store. The frame combo stands where frmMINODSX
''' has the direction combo.
''' </summary>
Public Class frmMINOPAB
    Inherits frmMINODSX

    Public Sub New()
        MyBase.New()
        ' Inicia runs after the base constructor, so its store, calculator and control names
        ' replace those the base set up.
        Inicia()
    End Sub

    Public Sub New(datosIni As DataRow, formu As Form, Optional Proyecto As Integer = 0, Optional linProyecto As Integer = 0, Optional Unidades As Integer = 0, Optional Precio As Integer = 0, Optional Pos1 As String = "", Optional Pos2 As String = "", Optional Observa As String = "")
        MyBase.New(datosIni, formu, Proyecto, linProyecto, Unidades, Precio, Pos1, Pos2, Observa)
        Inicia()
    End Sub

    Private Sub Inicia()
        Name = "frmMINOPAB"
        producto = "MINOPAB"
        ' The base store field is reassigned, so double-click storing in the base form loads
        ' MINOPAB models.
        almacenMINODSX = New ClsMinoPabAlmacen(controles.superFrm.idioma)
        ' The model is replaced at once, so the field holds a clsMINOPAB even before the first
        ' calculation.
        iModel = nuevoModelo()
        ' The direction combo and its label are reused as the frame selector under new names.
        cmbDireccion.Name = "cmbMarco"
        lblDireccion.Name = "lblMarco"
    End Sub

    Protected Overrides Function nuevoModelo() As ZenlaToC.Mino.IMino
        Return New ZenlaToC.Mino.clsMINOPAB
    End Function

    ''' <summary>The frame, whatever the mounting.</summary>
    Public Overrides Sub InicmbDireccion(vena As String)
        Try
            Dim cmbItm As New List(Of cmbItems)
            cmbItm.Add(New cmbItems("M0", ""))
            cmbItm.Add(New cmbItems("M1", ""))
            ' M0 is the item selected by default.
            IniCombo(cmbDireccion, cmbItm, "M0")

        Catch ex As Exception
            objError.MsgAnexo = "MINO"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Protected Overrides Sub opciones()
        ' Only plate, frame, connection and accessories are set here. Colour, direction and fixing
        ' are not sent to this calculator.
        With CType(iModel, ZenlaToC.Mino.IMinoPAB)
            .Placa = cmbPlaca.SelectedValue
            .Marco = cmbDireccion.SelectedValue
            .Conexion = cmbConexion.SelectedValue
            .Accesorios = cmbAccesorios.SelectedValue
        End With
    End Sub

    ''' <summary>
    ''' A saved row must have Placa, Marco, Conexion and Accesorios columns, and Marco goes into the
    ''' reused direction combo.
    ''' </summary>
    Protected Overrides Sub lanzaOpciones(l As DataRow)
        cmbPlaca.SelectedValue = l("Placa")
        cmbDireccion.SelectedValue = l("Marco")
        cmbConexion.SelectedValue = l("Conexion")
        cmbAccesorios.SelectedValue = l("Accesorios")
    End Sub
End Class
