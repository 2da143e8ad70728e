' About dialog: on load it makes its background transparent, fixes its size, applies translated
' texts and fills read-only fields with the application and database versions, a fixed disclaimer
' and a list of component versions taken from frmContainer. idiomaForm must be created before
' CargarIdiomas runs, because CargarIdiomas reads it. Clicking the picture closes the form and
' clicking the link label opens a web address.
Imports belvovia.datos

Public Class frmAcerca
    Inherits controles.frmTras
    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas
    Private Sub frmAcerca_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' WinForms rejects a transparent BackColor unless this style is enabled first, so this
        ' line must stay above the next.
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        Me.BackColor = Color.Transparent
        Me.ClientSize = New Drawing.Size(620, 520)

        ' Keyed on the form's Name, so renaming the form changes which translations are looked up.
        idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(idioma, Me.Name)
        CargarIdiomas()
        Me.txtVersionApp.Text = version

        ' One instance supplies both database version values below.
        Dim datGenerales As New datos.Aplicacion.clsDatosGenerales(local)
        txtVersionDB.Text = datGenerales.getVerDB
        txtVersionDbNet.Text = datGenerales.getVerDBCompatible
        ' The disclaimer text is hard-coded in German and is not affected by the language applied
        ' above.
        Me.lblLicencia.Text = "Das Auslegungsprogramm BELVOVIA hilft dem Anwender bei Dimensionierungen unserer Artikel. Es ersetzt nicht die eigenverantwortliche ingeniöse Planung und Lösung klimatechnischer Aufgaben oder Probleme. Der Anwender bleibt In jedem Fall verpflichtet die Einhaltung von Normen, DIN, EN, VDI, Richtlinien usw. selbständig und eigenverantwortlich zu prüfen bzw. sicherzustellen. " & vbNewLine &
            "Die ausgegebenen Daten und Bestellschlüssel müssen vom Anwender anhand der Technischen Dokumentationen auf Richtigkeit geprüft werden. Aus diesen können keine Rechtsansprüche geltend gemacht werden."

        ' Builds several lines of short tag plus value pairs, with vbNewLine separating the
        ' groups.
        Me.lblDLL.Text = "ct:" + frmContainer.dllControles + " rpt:" + frmContainer.dllInformes + " cc:" + frmContainer.dllClcCarga + vbNewLine +
                                "Doc:" + frmContainer.dllDoc + " PIM:" + frmContainer.dllPIM + vbNewLine +
                                "lw:" + frmContainer.dllAgua + " dif:" + frmContainer.dllDif + " cmb:" + frmContainer.dllDifC + vbNewLine +
                                "bk:" + frmContainer.dllBk + " sd:" + frmContainer.dllSD + " vr:" + frmContainer.dllVR + vbNewLine +
                                "filter:" + frmContainer.dllFilter + " Git:" + frmContainer.dllGIT + " Klp:" + frmContainer.dllKLP + vbNewLine +
                                "Audix:" + frmContainer.dllAUDIX + " Plenum:" + frmContainer.dllPlenum + vbNewLine +
                                "bim Luft:" + frmContainer.dllBIMLuft + " bim Wasser:" + frmContainer.dllBIMWasser
    End Sub


    Private Sub web_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles web.LinkClicked
        Process.Start("https://vendor.example")
    End Sub

    ''' <summary>
    ''' The picture acts as the close button.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        Me.Close()
    End Sub

    Private Sub CargarIdiomas()
        Try
            ' Errors are reported under the tag "Configurador" and not rethrown, so the dialog
            ' still opens without translations.
            revisaIdioma(Me, idiomaForm.getListadoDT)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
End Class
