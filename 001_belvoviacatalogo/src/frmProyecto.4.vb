' Opens the editing dialog that matches one project line, while that line is locked. CalculosLinea
' first requires the selected grid row to have technical data, then asks modLineas to lock the
' line and reloads it with getLinea. It parses the line's XML technical block and chooses the
' dialog form from the Grupo code, and for a few groups from the article text or the TIPO field.
' Every dialog receives the same technical row, owner, ids, units, price, positions and remarks.
' After the modal dialog closes, Lineas is called, and the Finally block unlocks the line and
' refreshes the form. Option Compare Text makes the Grupo, TIPO and tecnico comparisons
' case-insensitive.
Option Compare Text
Option Strict On

Imports eCargaCalc.oCargaCalculoServices.clsMontaCalculo

Imports System.Resources
Imports Unity

Imports belvovia.catalogo.varios
Imports BELVOVIA.Calculators.SLDTO
Imports BELVOVIA.Calculators.SLDTO.Interfaces

Imports BELVOVIA.Calculators.Extensions
Imports BELVOVIA.Calculators.SLDTO.SLMakDTO
Imports BELVOVIA.Calculators.SLDTO.Enums.Piano


Partial Public Class frmProyecto
  Inherits belvovia.controles.frmBase

#Region "Cálculos Línea"
  ''' <summary>
  ''' idPro and idLin go straight to lockLinea and unlockLinea, and idLin alone selects the row that
  ''' getLinea returns. Nothing is rethrown: both Catch blocks turn failures into messages through
  ''' msgError, so the caller gets no sign that the dialog never opened.
  ''' </summary>
  Private Sub CalculosLinea(ByVal idPro As Integer, ByVal idLin As Integer)
    Try
      '29/05/2016 calculos y demas locuras basate en el bloqueo o no, de la linea. Ahora cada vez que deba actualizarse algo debern consultarlo y 
      'si hay bloqueo, no dejarlo hasta que desbloquee.

      If Me.dtLin.DefaultView(dglINEAS.CurrentRowIndex)("tecnico").ToString.Trim = "" Then

        ' The check reads the row at the grid's current index in dtLin's default view, so it
        ' follows the user's selection and sort order, not idLin. A blank or whitespace-only
        ' tecnico ends here with message 109, before any lock is requested.
        Throw New Exception(Me.SacaError("109", belvovia.controles.superFrm.textosTB))

      End If


      ' Only a True result from lockLinea opens a dialog, and False goes to message 930. The lock
      ' stays held for the whole time the modal dialog is open.
      If Me.modLineas.lockLinea(idPro, idLin) = True Then


        ' The line is read again after locking, and every value below comes from row 0 of table 0.
        ' An empty result throws at Rows(0) and ends in the generic Catch. The tecnico column
        ' holds XML that strXml turns into a DataSet, and row 0 of its first table is the
        ' technical row handed to every dialog.
        Dim dsTemp As DataSet = Me.modLineas.getLinea(idLin)


        'Capturo los datos importantes de la línea
        Dim tecnicoLinea As DataRow = belvovia.catalogo.varios.strXml(dsTemp.Tables(0).Rows(0)("tecnico").ToString).Tables(0).Rows(0)

        ' Pos1, Pos2, Articulo and Observaciones are kept as text; a DBNull value becomes an empty
        ' string through ToString.
        Dim pos1 As String = dsTemp.Tables(0).Rows(0)("Pos1").ToString
        Dim pos2 As String = dsTemp.Tables(0).Rows(0)("Pos2").ToString
        Dim articulo As String = dsTemp.Tables(0).Rows(0)("Articulo").ToString
        Dim observaciones As String = dsTemp.Tables(0).Rows(0)("Observaciones").ToString
        ' Under Option Strict the numeric fields go through text and CInt. Empty or non-numeric
        ' text throws InvalidCastException, which the generic Catch reports. CInt rounds a
        ' fractional value to the nearest even integer, so "12.5" becomes 12.
        Dim idProyecto As Integer = CInt(dsTemp.Tables(0).Rows(0)("Id_Proyecto").ToString)
        Dim idMaster As Integer = CInt(dsTemp.Tables(0).Rows(0)("Id").ToString)
        Dim unidades As Integer = CInt(dsTemp.Tables(0).Rows(0)("Unidades").ToString)
        ' Precio is converted the same way, so every dialog receives a whole-number price.
        Dim precio As Integer = CInt(dsTemp.Tables(0).Rows(0)("Precio").ToString)


        ' frmAJ is typed as Form so each branch can assign a different dialog class. Every branch
        ' either assigns it or leaves the Sub, so it is always set before ShowDialog.
        Dim frmAJ As Form
        ' Grupo selects the dialog, and under Option Compare Text a stored "rs" still matches Case
        ' "RS". Several codes share one form: "IB" and "IB-Q" both open frmIBQ, and "DQF-Q",
        ' "DQF-R" and "DQF" all open frmDQF.
        Select Case dsTemp.Tables(0).Rows(0)("Grupo").ToString
          Case "RS", "RSM"
            ' frmRSNM, frmMWSK and the three FK forms take an extra trailing empty-string argument
            ' that the other dialogs are not given.
            frmAJ = New frmRSNM(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones, "")
          Case "MAS", "MAK"
            frmAJ = New frmMAKS(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "MWS", "MWK", "MWS", "MBS", "MLS", "MBLS", "MWK", "MBK", "MLK", "MBLK"
            frmAJ = New frmMWSK(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones, "")
          Case "EBE", "EBP"
            frmAJ = New frmEBEP(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "MBE", "MBP"
            frmAJ = New frmMBEP(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "MBM"
            frmAJ = New frmMBM(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "PIANO", "PIANO-S"
            frmAJ = New frmPIANO(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "PIANONEW"
            frmAJ = New frmPIANONew(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "VAS", "VAS-S", "VAS-K" 'VAS-K es NO CLASIFICFADA - 05/02/21
            frmAJ = New frmVAS(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "VRAQ"
            frmAJ = New frmVRAQnew(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "VRAR"
            frmAJ = New frmVRARnew(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "VAQS"
            frmAJ = New frmVAQS(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "VARS"
            frmAJ = New frmVARS(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "VRAPPS"
            frmAJ = New frmVRAPPS(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "VRA-PPS"
            frmAJ = New frmVRAPPSSSS(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "VMPQ"
            frmAJ = New frmVMPQ(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "VMPR"
            frmAJ = New frmVMPR(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "VLV"
            frmAJ = New frmVLV(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "VPEX"
            frmAJ = New frmVPEX(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "VREX"
            frmAJ = New frmVREX(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "VQEX"
            frmAJ = New frmVQEX(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "BK"
            ' Inside BK the article text picks the form. String.Contains is an ordinal,
            ' case-sensitive search that Option Compare Text does not affect, so an article
            ' holding "bkaen" in lower case falls through to frmCompuerta.
            If articulo.Contains("BKAEN") Then
              frmAJ = New frmBKAEN(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
            ElseIf articulo.Contains("BKPEN") Then
              frmAJ = New frmBKPEN(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
            ElseIf articulo.Contains("BSKRPREU") Then
              frmAJ = New frmBSKRPREU(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
            ElseIf articulo.Contains("BSKRPR") Then
              frmAJ = New frmBSKRPR(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
            Else
              ' A BK line whose article contains none of the four markers opens frmCompuerta.
              frmAJ = New frmCompuerta(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
            End If
          Case "SVAFS", "SVA-FS"
            frmAJ = New frmSVAFS(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "SVAFF", "SVA-FF"
            frmAJ = New frmSVAFF(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)


          Case "DQJ-Q-SR", "DQJ-Q-SQ", "DQJ-R-SR"
            frmAJ = New frmDQJ(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "DQJF-R-SR"
            frmAJ = New frmDQJF(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "DQJSL"
            frmAJ = New frmDQJSL(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "DQJSLC"
            frmAJ = New frmDQJSLC(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "DQJA", "DQJR", "DQJAR"
            frmAJ = New frmDQJAR(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)

          Case "DSC"
            frmAJ = New frmDSC(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "DSCXL"
            frmAJ = New frmDSCXL(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "DSCXLS"
            frmAJ = New frmDSCXLS(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "DSCL"
            frmAJ = New frmDSCL(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "DSCPL"
            frmAJ = New frmDSCPLASTER(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "DSCP"
            frmAJ = New frmDSCP(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "DSCU"
            frmAJ = New frmDSCCURV(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "DSX"
            frmAJ = New frmDSX(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "DSXL"
            frmAJ = New frmDSXL(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "DSXW"
            frmAJ = New frmDSXW(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)


          Case "PIL"
            frmAJ = New frmPIL(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "4-DE", "4DE"
            frmAJ = New frm4DE(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "4-DF", "4DF"
            frmAJ = New frm4DF(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "QA"
            frmAJ = New frmQA(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "DSA"
            frmAJ = New frmDSA(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "DBB"
            frmAJ = New frmDBB(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "IKA"
            frmAJ = New frmIKA(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "IGA"
            frmAJ = New frmIGA(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "CDD"
            frmAJ = New frmCDD(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "DO"
            frmAJ = New frmDO(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "PUSH"
            frmAJ = New frmPUSH(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "KWB"
            frmAJ = New frmKWBx(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "WDA"
            frmAJ = New frmWDA(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
        Case "LWD"
          frmAJ = New frmLWD(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
        Case "DQF-Q", "DQF-R", "DQF"
          frmAJ = New frmDQF(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "DHV-Q", "DHV-R", "DHV-K", "DHV" 'DHV-K es NO CLASIFICFADA - 05/02/21
            frmAJ = New frmDHV(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "STV"
            frmAJ = New frmSTV(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "TVO"
            frmAJ = New frmTVO(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "ZMD"
            frmAJ = New frmZMD(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "WGA"
            frmAJ = New frmWGA(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "LK"
            frmAJ = New frmLK(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "IB"
            frmAJ = New frmIBQ(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "IB-Q"
            frmAJ = New frmIBQ(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "IB-R"
            frmAJ = New frmIBR(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "AL"
            frmAJ = New frmAL(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "BSG", "BSG-S-50"
            frmAJ = New frmBSG(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "PA"
            frmAJ = New frmPA(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "KG"
            frmAJ = New frmKG(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "KGRR"
            frmAJ = New frmKGRR(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "DBBRR", "DBB-RR" 'DBB-RR 05/11/2020
            frmAJ = New frmDBBRR(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "FD", "FW", "FG-D-M", "FG-W-M"
            frmAJ = New frmFDW(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "FGH", "FGV", "FG-D-L", "FG-W-L"
            frmAJ = New frmFGHV(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "FK"
            ' TIPO from the technical XML picks the FK form: "FKU" opens frmFKU, "FKW" opens
            ' frmFKW, and any other value, empty included, opens frmFKF. The first branch is cast
            ' to Form so the If expression is typed Form for the assignment under Option Strict.
            ' These comparisons use Option Compare Text, so "fku" also opens frmFKU.
            frmAJ = If(tecnicoLinea("TIPO").ToString = "FKU", CType(New frmFKU(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones, ""), Form), If(tecnicoLinea("TIPO").ToString = "FKW", New frmFKW(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones, ""), New frmFKF(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones, "")))
          Case "RF"
            frmAJ = New frmRF(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "ALA", "ALA-SO", "ALAS-F", "ALA-S"
            frmAJ = New frmALA(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "UK"
            frmAJ = New frmUK(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "UK-U"
            frmAJ = New frmUKU(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "HK-P", "HK-U", "HK-K", "HKP" 'HLATBE-1722
            frmAJ = New frmHK(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "JK-LP", "JK-LU"
            frmAJ = New frmJK(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "SAR", "SAQ", "SARP"
            frmAJ = New frmSARQP(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "SIA"
            frmAJ = New frmSIA(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "BDA"
            frmAJ = New frmBDA(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "IDA"
            frmAJ = New frmIDA(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "DAV"
            frmAJ = New frmDAV(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "CNV"
            frmAJ = New frmCNV(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "CNVA"
            frmAJ = New frmCNVA(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
        Case "CULTRASL"
          frmAJ = New frmCULTRASL(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "CTT"
            frmAJ = New frmCTT(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "AQS"
            frmAJ = New frmAQS(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "D601"
            frmAJ = New frmD601(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "DISA"
            frmAJ = New frmDisa(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "NBS"
            frmAJ = New frmNBS(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "SPB"
            frmAJ = New frmSPB(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "RR-C"
            frmAJ = New frmRSRRC(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "COMBIDQJ"
            frmAJ = New frmCOMBIDQJ(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "COMBIPIL"
            frmAJ = New frmCOMBIPIL(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "COMBIDSC"
            frmAJ = New frmCOMBIDSC(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "MINODSA"
            frmAJ = New frmMINODSA(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "MINODSX"
            frmAJ = New frmMINODSX(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "MINOPAB"
            frmAJ = New frmMINOPAB(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)
          Case "AUDIX"
            frmAJ = New frmAUDIX(tecnicoLinea, Me, idProyecto, idMaster, unidades, precio, pos1, pos2, observaciones)

          Case Else
            ' An unrecognised Grupo leaves without any message. Exit Sub inside Try still runs
            ' Finally, so the line is unlocked and the form refreshed, but Lineas is skipped.
            Exit Sub

        End Select

        ' ShowDialog blocks until the user closes the dialog, and the line stays locked the whole
        ' time. A form shown with ShowDialog is not disposed when it closes, so the explicit
        ' Dispose afterwards releases it.
        frmAJ.ShowDialog()
        frmAJ.Focus()
        frmAJ.Dispose()
      Else
        ' Message 930 is shown when the lock is refused, and execution then continues to Lineas
        ' and to the unlock in Finally.
        Me.msgError(Me.SacaError("930", belvovia.controles.superFrm.textosTB))

      End If

      ' Lineas runs after a completed dialog and after a refused lock. It does not run after an
      ' exception or an unknown Grupo.
      Me.Lineas()


    Catch ex As belvovia.datos.Excepcion.clsError
      ' Catch clauses are tried in order, so this specific error type has to stay above the
      ' general Exception clause, which would otherwise take it. It is passed to msgError
      ' unchanged.
      Me.msgError(ex)
    Catch ex As Exception
      ' Any other exception is stored in the shared objError before it is shown, so that field
      ' still holds the last unexpected error after the message.
      Me.objError.Excepcion = ex
      Me.msgError(Me.objError)
    Finally
      ' Finally unlocks on every exit path, including when lockLinea returned False and when the
      ' tecnico check threw before any lock was requested. Refresh then repaints the form.
      Me.modLineas.unlockLinea(idPro, idLin)
      Me.Refresh()
    End Try
  End Sub

#End Region


End Class
