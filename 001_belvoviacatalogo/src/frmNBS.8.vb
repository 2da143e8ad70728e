' Opens the NBS warehouse window and builds the full list of NBS product codes. miAlmacen shows
' the warehouse form either as a reused MDI child or as a modal dialog, depending on Proyecto.
' Supernbs combines every option value into hyphen-separated codes and writes them to a text file.
' Option Compare Text makes the "NBS" string comparison below case-insensitive.
Option Compare Text

Imports BELVOVIA.Calculators.Extensions
Imports BELVOVIA.Reports.Catalogo
Imports BELVOVIA.Calculators.SelteTra
Imports BELVOVIA.Calculators.BraleTec
Imports BELVOVIA.Calculators.eCargaCalc
Imports BELVOVIA.Calculators.SelteTra.DTOs
Imports BELVOVIA.Calculators.SelteTra.Utils
Imports BELVOVIA.Calculators.SelteTra.Enums
Imports System.IO
Imports BELVOVIA.Calculators.BraleTec.DTOs
Imports BELVOVIA.Reports.Catalogo.DTO.Lw.Nbs
Imports SelroLix.NBS.DTOs

Partial Public Class frmNBS
    Inherits belvovia.controles.frmBaseA

    '!Variable para controlar el pproyecto

    Public Sub miAlmacen()
        ' When Proyecto is 0, one shared non-modal NBS window is kept per MDI parent; any other
        ' value opens a new modal instance with mode argument 9.
        If Proyecto = 0 Then
            ' An existing child whose miProducto is "NBS" is brought back instead of creating a
            ' duplicate window.
            For Each fchildm As Form In Me.MdiParent.MdiChildren
                If TypeOf fchildm Is frmAlmacenNBS Then
                    'Si el hijo tiene una variable publica con un tipo especificado , validas su valor
                    If CType(fchildm, frmAlmacenNBS).miProducto = "NBS" Then
                        fchildm.Show()
                        fchildm.Focus()
                        fchildm.WindowState = FormWindowState.Normal
                        Exit Sub
                    End If
                End If
            Next

            'Sino existe el hijo, crear uno y asignar la varible que tendra durante toda la ejecucion
            Dim Formulario As New frmAlmacenNBS(AlmacenNBS, "NBS", 0) With {.FrmNBS = Me}
            Formulario.MdiParent = Me.ParentForm
            Formulario.Show()
            Formulario.Focus()
        Else
            ' Using disposes the dialog once ShowDialog returns, so nothing keeps it after the
            ' user closes it.
            Using f As New frmAlmacenNBS(AlmacenNBS, "NBS", 9) With {.FrmNBS = Me}
                f.ShowDialog()
                f.Focus()
            End Using
        End If

    End Sub

    Sub Supernbs()
        Dim superList As New List(Of String)

        Dim producto As String() = {"NBS"}
        Dim diametro As String() = {"100", "150"}
        Dim cabezales As String() = {"1", "2", "3"}
        Dim rendimientos As String() = {"L4", "R2", "R4"}
        Dim adicionales As String() = {"C5", "C6"}
        Dim potencias As String() = {"1", "2", "3", "4"}
        Dim filtros As String() = {"F0", "FA", "FB", "FZ"}
        Dim material As String() = {"W1", "W2"}
        Dim control As String() = {"T0", "T1", "T2"}
        Dim mando As String() = {"M0", "M1", "M2"}

        ' The nested loops produce 1×2×3×3×2×4×4×2×3×3 = 10368 codes in order, with the last
        ' option changing fastest; the first is "NBS-100-1-L4-C5-1-F0-W1-T0-M0".
        For Each _prod In producto
            For Each _dia In diametro
                For Each _cab In cabezales
                    For Each _ren In rendimientos
                        For Each _adc In adicionales
                            For Each _pot In potencias
                                For Each _fil In filtros
                                    For Each _mat In material
                                        For Each _ctr In control
                                            For Each _mnd In mando
                                                Dim _codigo = String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}", _prod, _dia, _cab, _ren, _adc, _pot, _fil, _mat, _ctr, _mnd)

                                                superList.Add(_codigo)
                                            Next
                                        Next
                                    Next
                                Next
                            Next
                        Next
                    Next
                Next
            Next
        Next

        ' WriteAllLines replaces any existing file and throws if the folder does not exist.
        File.WriteAllLines("C:\pruebas\lNBS.txt", superList.Select(Function(item) item.ToString()).ToArray())

    End Sub

End Class
