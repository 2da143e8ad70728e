' Hosts the program's MDI main window. On load it reads launch flags, prepares the data folders,
' migrates the settings database, and picks the language and the local or network database. It
' then either builds the product menu and directory panel or, in linear BIM mode, opens one
' product form named by xForm and skips the menu, lock handling and status strip. Menu items carry
' a form class name in their Name, and the click handlers pass that name to cargaFrm, which builds
' the form by reflection or from the Unity container. Option Compare Text makes every = and Select
' Case string test in this file ignore case.
Option Compare Text

Imports System.Drawing.Drawing2D
Imports System.Reflection
Imports System.Threading
Imports belvovia.datos.Aplicacion
Imports AutoMapper
Imports BELVOVIA.Calculators.BraleTec
Imports Unity

#Disable Warning IDE1006 ' Naming Styles
Public Class frmContainer
#Enable Warning IDE1006 ' Naming Styles

    Inherits controles.superFrm
    Implements IfrmContainer

    ''' <summary>
    ''' Each of these shared fields receives the ProductVersion of one library file in the startup
    ''' folder. librerias fills them on the background thread started by miraDll. Until that thread
    ''' finishes they stay Nothing, and in linear BIM mode they are never filled.
    ''' </summary>
    Public Shared dllControles, dllDatos, dllInformes, dllDoc, dllPIM, dllClcCarga As String
    Public Shared dllAgua, dllDif, dllDifC, dllBk, dllSD, dllVR, dllFilter, dllGIT, dllKLP, dllAUDIX, dllPlenum, dllBIMLuft, dllBIMWasser As String

    ''' <summary>
    ''' Dictionary for the "menu" text group. It is recreated for the current idioma each time
    ''' MenuContainer runs, so a rebuilt menu picks up the new language.
    ''' </summary>
    Dim miDic As clases.clsDicio

    ''' <summary>
    ''' Active project, shared across the program. datosProyecto treats a project as loaded only
    ''' when ProActID is nonzero and ProActCod is non-empty. Load and a database change in
    ''' fConfiguracion reset all three fields.
    ''' </summary>
    Public Shared ProActID As Integer
    Public Shared ProActCod As String
    Public Shared ProActDatos As String

    ''' <summary>
    ''' Lock helper bound to the database path in disco. Load creates it (outside linear BIM mode),
    ''' fConfiguracion replaces it when the dialog changes disco, and frmClosed releases its locks.
    ''' </summary>
    Dim miRed As clases.clsRed
    Dim xVarios As New cosas.clsCosas
    ''' <summary>
    ''' Suffix painted after the version number in the MDI background. sacaVersion sets it to "
    ''' Local DB" or " Net DB " depending on whether disco equals the local path.
    ''' </summary>
    Public mensaje As String = ""
    Protected myCurrentLanguage As InputLanguage = InputLanguage.CurrentInputLanguage
    Protected mFast As frmDirectorio
    ''' <summary>
    ''' Logo scaled to 233 by 64 pixels once per form and drawn near the bottom of the MDI client on
    ''' every paint; the worked position in Myclient_Paint relies on these sizes.
    ''' </summary>
    Protected miBitmap As New Bitmap(My.Resources.LogoBelvovia, 233, 64)
    ''' <summary>
    ''' WithEvents lets the Paint and Resize handlers below attach as soon as Load assigns the
    ''' form's MdiClient here. While the field is Nothing, neither handler runs.
    ''' </summary>
    Private WithEvents Myclient As MdiClient

    Private Declare Function GetWindow Lib "user32.dll" (ByVal hWnd As Integer, ByVal uCmd As Integer) As Integer

    ''' <summary>
    ''' The menu is built on the UI thread: Windows Forms under Mono keeps a window on the thread
    ''' that created it, and a menu built on a worker thread never shows its drop-downs.
    ''' </summary>
    Sub miraMenuContainer()
        MenuContainer()
    End Sub

    ''' <summary>
    ''' Builds the main menu for idioma. Each item's Name is what its handler reads: lanzaFrm and
    ''' lanzaFrmSP treat it as a class name in belvovia.catalogo, and fSD and fALA split it at the
    ''' comma. Renaming a form class means changing its Name here. Items are only appended, never
    ''' replaced.
    ''' </summary>
    Sub MenuContainer()

        ' The professional renderer with the shared colour scheme is installed before any item is
        ' added, so every drop-down built below draws with it.
        Dim miColor As New controles.miColorScheme
        Dim menus As New ToolStripProfessionalRenderer(miColor)
        mnPrincipal.RenderMode = ToolStripRenderMode.Professional
        mnPrincipal.Renderer = menus

        ' Labels come from trTex with keys of the "menu" group, nested by prefix: 2000 is a top
        ' entry, 2100 a group inside it, 210101 an item inside that. The item's Name, not its
        ' text, decides what opens.
        miDic = New clases.clsDicio(idioma, "menu")

        Dim miTMI As ToolStripMenuItem
        ' The project entry uses fProyectos rather than lanzaFrm, so clicking it again brings back
        ' the existing project window instead of opening a second one.
        miTMI = New ToolStripMenuItem(miDic.trTex("1000"))

        miTMI.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("1100"), Nothing, New System.EventHandler(AddressOf fProyectos), "frmProyectos"))

        mnPrincipal.Items.Add(miTMI)

        ' In Trimble BIM mode a shorter product list is built under the same keys and class names.
        ' Otherwise the full list in the Else branch is built, which adds families such as BDA,
        ' ARQUETA, WDA, HVAC and the mixed and axial heaters. Both branches then share the
        ' documentation and settings menus appended after End If.
        If withBIMTrimble Then
            Dim miTMI2 As New ToolStripMenuItem(miDic.trTex("2000"))
            'Aqua
            Dim miTMI3 As New ToolStripMenuItem(miDic.trTex("2100"))

            'DQJ DHV
            Dim miTMI11 As New ToolStripMenuItem(miDic.trTex("2101"))
            ' Every lanzaFrm item opens its form as an MDI child of this window, using the Name
            ' string as the class name. A Name with no matching class only produces a message box
            ' from cargaFrm.
            miTMI11.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210101"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmDQJ"))
            miTMI11.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210106"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmDHV"))
            miTMI11.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210113"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmCOMBIDQJ"))

            miTMI3.DropDownItems.Add(miTMI11)

            'PIL
            Dim miTMI12 As New ToolStripMenuItem(miDic.trTex("2102"))
            miTMI12.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210201"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmPIL"))
            miTMI12.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210204"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmCOMBIPIL"))

            miTMI3.DropDownItems.Add(miTMI12)

            'DSX
            Dim miTMI14 As New ToolStripMenuItem(miDic.trTex("2105"))
            miTMI14.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210501"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmDSC"))
            miTMI14.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210514"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmDSCL"))
            miTMI14.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210505"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmDSCXL"))
            miTMI14.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210506"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmDSCXLS"))
            miTMI14.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210507"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmDSX"))
            miTMI14.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210508"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmDSXL"))
            miTMI14.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210509"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmDSXW"))
            miTMI14.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210510"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmCOMBIDSC"))
            miTMI14.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210513"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmAUDIX"))

            miTMI3.DropDownItems.Add(miTMI14)

            'PUSH
            Dim miTMI15 As New ToolStripMenuItem(miDic.trTex("2106"))
            miTMI15.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210602"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmPUSH"))

            miTMI3.DropDownItems.Add(miTMI15)

            'QA
            Dim miTMI16 As New ToolStripMenuItem(miDic.trTex("2107"))
            miTMI16.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210701"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frm4DE"))
            miTMI16.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210702"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frm4DF"))
            miTMI16.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210704"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmCDD"))
            miTMI16.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210705"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmDBB"))
            miTMI16.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210706"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmIKA"))

            miTMI3.DropDownItems.Add(miTMI16)

            'AUSBLASKO
            Dim miTMI17 As New ToolStripMenuItem(miDic.trTex("2108"))
            miTMI17.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210801"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmDSA"))

            miTMI3.DropDownItems.Add(miTMI17)

            'TVO
            Dim miTMI18 As New ToolStripMenuItem(miDic.trTex("2109"))
            miTMI18.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210901"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmSTV"))
            miTMI18.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210902"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmTVO"))

            miTMI3.DropDownItems.Add(miTMI18)

            miTMI2.DropDownItems.Add(miTMI3)

            'Vapor y Gas
            Dim miTMI4 As New ToolStripMenuItem(miDic.trTex("2300"))

            'KAL
            Dim miTMI20 As New ToolStripMenuItem(miDic.trTex("2301"))
            miTMI20.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("230102"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmDBBRR"))
            miTMI20.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("230104"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmKG"))
            miTMI20.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("230105"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmKGRR"))
            miTMI20.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("230106"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmIBQ"))
            miTMI20.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("230107"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmIBR"))
            miTMI20.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("230108"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmAL"))

            miTMI4.DropDownItems.Add(miTMI20)

            'FILTER
            Dim miTMI23 As New ToolStripMenuItem(miDic.trTex("2304"))
            miTMI23.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("230402"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmLWD"))

            miTMI4.DropDownItems.Add(miTMI23)

            miTMI2.DropDownItems.Add(miTMI4)

            'BK
            Dim miTMI10 As New ToolStripMenuItem(miDic.trTex("2400"))

            'AEN PEN
            Dim miTMI24 As New ToolStripMenuItem(miDic.trTex("2401"))
            miTMI24.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("24011"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmBKAEN"))
            miTMI24.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("24012"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmBKPEN"))
            miTMI24.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("24013"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmBSKRPR"))
            miTMI24.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("24014"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmBSKRPREU"))

            miTMI10.DropDownItems.Add(miTMI24)

            'COMPUERTA
            Dim miTMI21 As New ToolStripMenuItem(miDic.trTex("2406"))
            miTMI21.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("24061"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmSVAFF"))
            miTMI21.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("24062"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmSVAFS"))

            miTMI10.DropDownItems.Add(miTMI21)

            miTMI2.DropDownItems.Add(miTMI10)

            'SD
            Dim miTMI25 As New ToolStripMenuItem(miDic.trTex("2500"))

            'Presion
            Dim miTMI26 As New ToolStripMenuItem(miDic.trTex("2501"))
            ' fSD splits this Name at the comma. The part before selects the form class, and
            ' "true" or "false" becomes the Boolean passed to its constructor. So one class opens
            ' with True under the Presion group (2501) and with False under the Caudal group
            ' (2502).
            miTMI26.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("25011"), Nothing, New System.EventHandler(AddressOf fSD), "frmMWSK,true"))
            miTMI26.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("25012"), Nothing, New System.EventHandler(AddressOf fSD), "frmRSNM,true"))

            miTMI25.DropDownItems.Add(miTMI26)

            'Caudal
            Dim miTMI29 As New ToolStripMenuItem(miDic.trTex("2502"))
            miTMI29.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("25021"), Nothing, New System.EventHandler(AddressOf fSD), "frmMWSK,false"))
            miTMI29.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("25022"), Nothing, New System.EventHandler(AddressOf fSD), "frmRSNM,false"))
            miTMI25.DropDownItems.Add(miTMI29)

            ' The separator divides the Presion and Caudal groups from the AUDIX entry below it in
            ' the same drop-down.
            miTMI25.DropDownItems.Add(New ToolStripSeparator)

            'Audix
            Dim miTMI31 As New ToolStripMenuItem(miDic.trTex("2503"))
            ' frmAUDIX is also listed under the DSX group above; both entries open the same class
            ' through lanzaFrm.
            miTMI31.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("25031"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmAUDIX"))

            miTMI25.DropDownItems.Add(miTMI31)

            miTMI2.DropDownItems.Add(miTMI25)

            'HEIZKÖRPER
            Dim miTMI42 As New ToolStripMenuItem(miDic.trTex("2800"))

            Dim miTMI43 As New ToolStripMenuItem(miDic.trTex("2803"))
            miTMI43.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("280301"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmHK"))
            miTMI43.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("280303"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmJK"))

            miTMI42.DropDownItems.Add(miTMI43)

            miTMI2.DropDownItems.Add(miTMI42)

            'PLENUM
            Dim miTMI44 As New ToolStripMenuItem(miDic.trTex("2900"))

            'Aspiracion
            Dim miTMI45 As New ToolStripMenuItem(miDic.trTex("2902"))
            miTMI45.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("29021"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmVRARnew"))
            miTMI45.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("29022"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmVRAQnew"))
            miTMI45.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("290211"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmVARS"))
            miTMI45.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("290221"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmVAQS"))
            miTMI45.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("29024"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmVMPR"))
            miTMI45.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("29025"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmVMPQ"))

            miTMI44.DropDownItems.Add(miTMI45)

            'Configuraciones
            Dim miTMI53 As New ToolStripMenuItem(miDic.trTex("2906"))
            ' This form reuses the 29061 label with " New" appended instead of a key of its own.
            ' In this branch only the new variant is listed; the full menu lists both frmPIANO and
            ' frmPIANONew.
            miTMI53.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("29061") & " New", Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmPIANONew"))
            miTMI44.DropDownItems.Add(miTMI53)

            miTMI2.DropDownItems.Add(miTMI44)

            'AIRTHROW
            Dim miTMI54 As New ToolStripMenuItem(miDic.trTex("2A00"))
            'EMPUJE
            Dim miTMI55 As New ToolStripMenuItem(miDic.trTex("2A02"))
            'MIT FILTER
            miTMI55.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("2A0201"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmFKF"))
            'OHNE FILTER
            miTMI55.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("2A0202"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmFKU"))
            'UEBERSTROEMER
            miTMI55.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("2A0203"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmFKW"))
            miTMI54.DropDownItems.Add(miTMI55)

            miTMI2.DropDownItems.Add(miTMI54)

            ' The product menu is attached to the bar only after all its groups are filled, so it
            ' appears complete.
            mnPrincipal.Items.Add(miTMI2)

            'CATÁLOGO
            Dim miTMI6 As New ToolStripMenuItem(miDic.trTex("6000"))
            miTMI6.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("6002a"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmD601"))
            miTMI6.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("6004"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmNBS"))
            miTMI6.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("6005"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmCTT"))

            mnPrincipal.Items.Add(miTMI6)

        Else
            ' Full product menu, built when withBIMTrimble is not set. The linear BIM mode never
            ' reaches here, because Load skips MenuContainer in that mode.
            Dim miTMI2 As New ToolStripMenuItem(miDic.trTex("2000"))

            'Aqua
            Dim miTMI3 As New ToolStripMenuItem(miDic.trTex("2100"))

            'DQJ DO DHV
            Dim miTMI11 As New ToolStripMenuItem(miDic.trTex("2101"))
            miTMI11.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210101"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmDQJ"))
            miTMI11.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210104"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmDO"))
            miTMI11.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210105"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmDQF"))
            miTMI11.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210106"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmDHV"))
            miTMI11.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210109"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmDQJSL"))
            miTMI11.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210110"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmDQJSLC"))
            miTMI11.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210111"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmDQJAR"))
            miTMI11.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210113"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmCOMBIDQJ"))
            miTMI11.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210114"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmDQJF"))

            miTMI3.DropDownItems.Add(miTMI11)

            'PIL
            Dim miTMI12 As New ToolStripMenuItem(miDic.trTex("2102"))
            miTMI12.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210201"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmPIL"))
            miTMI12.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210204"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmCOMBIPIL"))

            miTMI3.DropDownItems.Add(miTMI12)

            'BDA
            Dim miTMI13 As New ToolStripMenuItem(miDic.trTex("2103"))
            miTMI13.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210301"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmBDA"))
            miTMI13.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210304"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmMINOPAB"))

            miTMI3.DropDownItems.Add(miTMI13)

            'ARQUETA
            Dim miTMI9 As New ToolStripMenuItem(miDic.trTex("2104"))
            miTMI9.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210401"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmSARQP"))
            miTMI9.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210403"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmSIA"))

            miTMI3.DropDownItems.Add(miTMI9)

            'DSX
            Dim miTMI14 As New ToolStripMenuItem(miDic.trTex("2105"))
            miTMI14.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210501"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmDSC"))
            miTMI14.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210502"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmDSCP"))
            miTMI14.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210514"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmDSCL"))
            miTMI14.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210503"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmDSCPLASTER"))
            miTMI14.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210504"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmDSCCURV"))
            miTMI14.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210505"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmDSCXL"))
            miTMI14.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210506"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmDSCXLS"))
            miTMI14.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210507"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmDSX"))
            miTMI14.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210508"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmDSXL"))
            miTMI14.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210509"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmDSXW"))
            miTMI14.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210510"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmCOMBIDSC"))
            miTMI14.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210511"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmMINODSX"))
            miTMI14.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210512"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmKWBx"))
            miTMI14.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210513"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmAUDIX"))

            miTMI3.DropDownItems.Add(miTMI14)

            Dim miTMI15 As New ToolStripMenuItem(miDic.trTex("2106"))
            miTMI15.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210602"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmPUSH"))
            miTMI15.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210607"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmQA"))

            miTMI3.DropDownItems.Add(miTMI15)

            'QA
            Dim miTMI16 As New ToolStripMenuItem(miDic.trTex("2107"))
            miTMI16.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210701"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frm4DE"))
            miTMI16.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210702"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frm4DF"))
            miTMI16.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210703"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmIGA"))
            miTMI16.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210704"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmCDD"))
            miTMI16.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210705"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmDBB"))
            miTMI16.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210706"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmIKA"))
            miTMI16.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210707"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmIDA"))
            miTMI16.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210708"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmDAV"))
            miTMI16.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210710"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmZMD"))


            miTMI3.DropDownItems.Add(miTMI16)

            'AUSBLASKO
            Dim miTMI17 As New ToolStripMenuItem(miDic.trTex("2108"))
            miTMI17.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210801"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmDSA"))
            miTMI17.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210803"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmMINODSA"))

            miTMI3.DropDownItems.Add(miTMI17)

            'TVO
            Dim miTMI18 As New ToolStripMenuItem(miDic.trTex("2109"))
            miTMI18.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210901"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmSTV"))
            miTMI18.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("210902"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmTVO"))

            miTMI3.DropDownItems.Add(miTMI18)

            'WDA
            Dim miTMI19 As New ToolStripMenuItem(miDic.trTex("2110"))
            miTMI19.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("211001"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmWDA"))

            miTMI3.DropDownItems.Add(miTMI19)

            miTMI2.DropDownItems.Add(miTMI3)

            'Vapor y Gas
            Dim miTMI4 As New ToolStripMenuItem(miDic.trTex("2300"))

            'KAL
            Dim miTMI20 As New ToolStripMenuItem(miDic.trTex("2301"))
            miTMI20.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("230102"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmDBBRR"))
            miTMI20.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("230103"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmRSRRC"))
            miTMI20.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("230104"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmKG"))
            miTMI20.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("230105"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmKGRR"))
            miTMI20.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("230106"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmIBQ"))
            miTMI20.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("230107"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmIBR"))
            miTMI20.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("230108"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmAL"))
            miTMI20.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("230109"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmPA"))
            miTMI20.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("230110"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmBSG"))
            miTMI20.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("230111"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmLK"))

            miTMI4.DropDownItems.Add(miTMI20)

            'HVAC
            Dim miTMI22 As New ToolStripMenuItem(miDic.trTex("2302"))
            miTMI22.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("230202"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmFDW"))
            miTMI22.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("230204"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmFGHV"))
            miTMI22.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("230206"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmRF"))

            miTMI4.DropDownItems.Add(miTMI22)

            'FILTER
            Dim miTMI23 As New ToolStripMenuItem(miDic.trTex("2304"))
            miTMI23.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("230401"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmWGA"))
            miTMI23.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("230402"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmLWD"))

            miTMI4.DropDownItems.Add(miTMI23)

            miTMI2.DropDownItems.Add(miTMI4)

            'BK
            Dim miTMI10 As New ToolStripMenuItem(miDic.trTex("2400"))

            'AEN PEN
            Dim miTMI24 As New ToolStripMenuItem(miDic.trTex("2401"))
            miTMI24.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("24011"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmBKAEN"))
            miTMI24.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("24012"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmBKPEN"))
            miTMI24.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("24013"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmBSKRPR"))
            miTMI24.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("24014"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmBSKRPREU"))
            miTMI24.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("24019"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmCompuerta"))

            miTMI10.DropDownItems.Add(miTMI24)

            'COMPUERTA
            Dim miTMI21 As New ToolStripMenuItem(miDic.trTex("2406"))
            miTMI21.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("24061"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmSVAFF"))
            miTMI21.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("24062"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmSVAFS"))

            miTMI10.DropDownItems.Add(miTMI21)

            miTMI2.DropDownItems.Add(miTMI10)

            'SD
            Dim miTMI25 As New ToolStripMenuItem(miDic.trTex("2500"))

            'Presion
            Dim miTMI26 As New ToolStripMenuItem(miDic.trTex("2501"))
            miTMI26.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("25011"), Nothing, New System.EventHandler(AddressOf fSD), "frmMWSK,true"))
            miTMI26.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("25012"), Nothing, New System.EventHandler(AddressOf fSD), "frmRSNM,true"))
            ' frmMAKS appears only in the full menu, in both the Presion and the Caudal variant.
            miTMI26.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("25014"), Nothing, New System.EventHandler(AddressOf fSD), "frmMAKS,true"))

            miTMI25.DropDownItems.Add(miTMI26)

            'Caudal
            Dim miTMI29 As New ToolStripMenuItem(miDic.trTex("2502"))
            miTMI29.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("25021"), Nothing, New System.EventHandler(AddressOf fSD), "frmMWSK,false"))
            miTMI29.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("25022"), Nothing, New System.EventHandler(AddressOf fSD), "frmRSNM,false"))
            miTMI29.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("25024"), Nothing, New System.EventHandler(AddressOf fSD), "frmMAKS,false"))

            miTMI25.DropDownItems.Add(miTMI29)

            miTMI25.DropDownItems.Add(New ToolStripSeparator)

            'Audix
            Dim miTMI31 As New ToolStripMenuItem(miDic.trTex("2503"))
            miTMI31.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("25031"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmAUDIX"))

            miTMI25.DropDownItems.Add(miTMI31)

            miTMI2.DropDownItems.Add(miTMI25)

            'HEIZKÖRPER
            Dim miTMI42 As New ToolStripMenuItem(miDic.trTex("2800"))

            'Calefactores mixtos (ventilador)
            Dim miTMI39 As New ToolStripMenuItem(miDic.trTex("2801"))
            ' fALA passes the text after the comma (ALA-S, ALA, ALA-SO or ALAS-F) to the frmALA
            ' constructor, so one form class serves four models.
            miTMI39.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("280101"), Nothing, New System.EventHandler(AddressOf fALA), "frmALA,ALA-S"))
            miTMI39.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("280102"), Nothing, New System.EventHandler(AddressOf fALA), "frmALA,ALA"))
            miTMI39.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("280103"), Nothing, New System.EventHandler(AddressOf fALA), "frmALA,ALA-SO"))
            miTMI39.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("280104"), Nothing, New System.EventHandler(AddressOf fALA), "frmALA,ALAS-F"))

            miTMI42.DropDownItems.Add(miTMI39)

            'Calefactores axiales
            Dim miTMI40 As New ToolStripMenuItem(miDic.trTex("2802"))
            miTMI40.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("280201"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmUK"))
            miTMI40.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("280202"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmUKU"))
            miTMI42.DropDownItems.Add(miTMI40)

            'Cortinas de aire
            Dim miTMI41 As New ToolStripMenuItem(miDic.trTex("2803"))
            miTMI41.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("280301"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmHK"))
            miTMI41.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("280303"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmJK"))
            miTMI42.DropDownItems.Add(miTMI41)

            miTMI2.DropDownItems.Add(miTMI42)

            'PLENUM
            Dim miTMI44 As New ToolStripMenuItem(miDic.trTex("2900"))

            'Aspiracion
            Dim miTMI45 As New ToolStripMenuItem(miDic.trTex("2902"))
            miTMI45.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("29021"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmVRARnew"))
            miTMI45.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("29022"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmVRAQnew"))
            miTMI45.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("290211"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmVARS"))
            miTMI45.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("290221"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmVAQS"))
            miTMI45.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("29023"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmVRAPPS"))
            miTMI45.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("29024"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmVMPR"))
            miTMI45.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("29025"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmVMPQ"))

            miTMI45.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("29026"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmVLV"))
            miTMI45.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("29027"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmVPEX"))
            miTMI45.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("29028"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmVREX"))
            miTMI45.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("29029"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmVQEX"))

            miTMI44.DropDownItems.Add(miTMI45)

            'Empuje
            Dim miTMI46 As New ToolStripMenuItem(miDic.trTex("2903"))
            miTMI46.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("29031"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmMBEP"))
            miTMI46.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("29032"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmMBM"))

            miTMI44.DropDownItems.Add(miTMI46)

            'Empuje - Aspiracion
            Dim miTMI48 As New ToolStripMenuItem(miDic.trTex("2904"))
            miTMI48.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("29041"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmEBEP"))

            miTMI44.DropDownItems.Add(miTMI48)

            'Configuraciones
            Dim miTMI53 As New ToolStripMenuItem(miDic.trTex("2906"))
            miTMI53.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("29061"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmPIANO"))
            miTMI53.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("29061") & " New", Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmPIANONew"))
            miTMI53.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("29062"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmVAS"))

            miTMI44.DropDownItems.Add(miTMI53)

            miTMI2.DropDownItems.Add(miTMI44)

            'ZUGLUFT
            Dim miTMI49 As New ToolStripMenuItem(miDic.trTex("2A00"))
            Dim miTMI50 As New ToolStripMenuItem(miDic.trTex("2A01"))
            ' frmRF appears both here and under HVAC as 230206. frmFDW and frmFGHV likewise appear
            ' under HVAC and under 2A03. Each entry opens a separate instance of the same class.
            miTMI50.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("2A0103"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmRF"))

            miTMI49.DropDownItems.Add(miTMI50)

            'EMPUJE
            Dim miTMI51 As New ToolStripMenuItem(miDic.trTex("2A02"))
            'MIT FILTER
            miTMI51.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("2A0201"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmFKF"))
            'OHNE FILTER
            miTMI51.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("2A0202"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmFKU"))
            'UEBERSTROEMER
            miTMI51.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("2A0203"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmFKW"))
            miTMI49.DropDownItems.Add(miTMI51)

            'IMPULSO
            Dim miTMI52 As New ToolStripMenuItem(miDic.trTex("2A03"))
            miTMI52.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("2A0301"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmFDW"))
            miTMI52.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("2A0302"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmFGHV"))
            miTMI49.DropDownItems.Add(miTMI52)

            miTMI2.DropDownItems.Add(miTMI49)

            mnPrincipal.Items.Add(miTMI2)

            'CATÁLOGO
            'Cabinas de pintura
            Dim miTMI5 As New ToolStripMenuItem(miDic.trTex("6000"))
            ' frmCNVA is the one class cargaFrm resolves from the Unity container rather than by
            ' reflection; the other catalogue entries follow the usual lanzaFrm path.
            miTMI5.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("6001"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmCNVA"))
            miTMI5.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("6001a"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmCNV"))
            miTMI5.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("6002"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmDisa"))
            miTMI5.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("6002a"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmD601"))
            miTMI5.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("6003"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmAQS"))
            miTMI5.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("6004"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmNBS"))
            miTMI5.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("6005"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmCTT"))
            miTMI5.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("6006"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmCULTRASL"))
            miTMI5.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("6007"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmSPB"))

            mnPrincipal.Items.Add(miTMI5)
        End If

        'Documentacion
        Dim miTMI3_0 As New ToolStripMenuItem(miDic.trTex("3000"))
        ' Documentation items use lanzaFrmSP, which passes no parent. These forms therefore open
        ' as separate top-level windows that can sit outside the MDI area.
        miTMI3_0.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("3100"), Nothing, New System.EventHandler(AddressOf lanzaFrmSP), "frmDocumentos"))
        miTMI3_0.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("3200"), Nothing, New System.EventHandler(AddressOf lanzaFrmSP), "frmComfort"))
        miTMI3_0.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("3300"), Nothing, New System.EventHandler(AddressOf lanzaFrmSP), "frmWDACurva"))
        miTMI3_0.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("3400"), Nothing, New System.EventHandler(AddressOf lanzaFrmSP), "frmCarga"))
        mnPrincipal.Items.Add(miTMI3_0)

        Dim miTMI100 As New ToolStripMenuItem(miDic.trTex("9000"))

        ' fConfiguracion may switch the database. It then rebinds the lock helper and clears the
        ' active project.
        miTMI100.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("9100"), Nothing, New System.EventHandler(AddressOf fConfiguracion), "frmConfig"))
        miTMI100.DropDownItems.Add(New ToolStripSeparator)
        ' fCambioIdioma rebuilds this whole menu, so every item added here is recreated after a
        ' language change.
        miTMI100.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("9500"), Nothing, New System.EventHandler(AddressOf fCambioIdioma), "frmIdioma"))
        miTMI100.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("9600"), Nothing, Nothing, "ayuda"))
        miTMI100.DropDownItems.Add(New ToolStripSeparator)
        ' fActualiza starts the external updater and lets this program keep running.
        miTMI100.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("9400"), Nothing, New System.EventHandler(AddressOf fActualiza), "actualiza"))
        miTMI100.DropDownItems.Add(New ToolStripSeparator)
        ' The about box opens like a product form: its class name goes through lanzaFrm and
        ' cargaFrm.
        miTMI100.DropDownItems.Add(New ToolStripMenuItem(miDic.trTex("9200"), Nothing, New System.EventHandler(AddressOf lanzaFrm), "frmAcerca"))
        mnPrincipal.Items.Add(miTMI100)

    End Sub

    ''' <summary>
    ''' Shows the configuration dialog modally and reacts further only if the dialog changed disco.
    ''' When the path differs, the user lock on the old database is released, a new clsRed is bound
    ''' to the new path, and the active project is cleared because its ID referred to the old
    ''' database. Under Option Compare Text, a change only in letter case counts as unchanged, for
    ''' example C:\Data versus c:\data.
    ''' </summary>
    Private Sub fConfiguracion(s As Object, e As EventArgs)
        Try
            Dim nomDisco As String = disco

            Dim miF As New frmConfig
            miF.ShowDialog()

            ' sacaVersion runs before the early exit so the Local/Net suffix always matches what
            ' the dialog saved. Refresh repaints the background that shows it.
            sacaVersion()
            Me.Refresh()

            If disco = nomDisco Then Exit Sub

            ' The lock must be released before miRed is reassigned; after reassignment the object
            ' tied to the previous database is no longer reachable from here.
            miRed.unUserLock()

            miRed = New clases.clsRed(disco)

            ' Clearing the ID and code makes datosProyecto fall back to the no-project label from
            ' key 201.
            ProActCod = ""
            ProActDatos = ""
            ProActID = 0
            datosProyecto()
            miRed.unUserLock()

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Changes the UI language through a modal dialog. If idioma is unchanged, nothing else
    ''' happens. Otherwise every MDI child except the directory panel is disposed, because its texts
    ''' were built in the old language. Everything language-dependent is then rebuilt in order:
    ''' gallery path, text table, menu, directory panel, stored setting, status strip, project
    ''' label.
    ''' </summary>
    Private Sub fCambioIdioma(s As Object, e As EventArgs)
        Try
            Dim idiomaAct As String = idioma

            Dim miF As New frmIdioma()
            miF.ShowDialog()

            If idiomaAct = idioma Then Exit Sub

            ' frmDirectorio is kept because mFast still refers to it and Paint repositions it; it
            ' is relabelled through lanzame instead.
            For Each f As Form In Me.MdiChildren
                If Not TypeOf f Is frmDirectorio Then
                    f.Dispose()
                End If
            Next

            corIdioma()
            ' textosTB is cleared and reloaded before cargaStrip and datosProyecto run, because
            ' both read their labels from it.
            textosTB.Clear()
            cargaTextos()
            ' MenuContainer only appends items. Without clearing first, the bar would show the old
            ' and new menus side by side.
            mnPrincipal.Items.Clear()
            MenuContainer()
            mFast.lanzame(idioma)

            ' The choice is written to the local settings database (not disco), which
            ' revisainstalacion reads for the language at start-up when no language is passed in
            ' xIdioma.
            Dim miD As New clsDatosGenerales(local, "")
            miD.setParametro("IDIOMA", idioma)
            miD.setDatos()

            cargaStrip()
            datosProyecto()

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps a single project window. The MDI children are searched for an existing frmProyecto,
    ''' which is shown, focused and set to Normal state. A new one is created as a child of this
    ''' window only when none exists.
    ''' </summary>
    Private Sub fProyectos(s As Object, e As EventArgs)
        Try
            Dim existe As frmProyecto = Nothing

            For Each f As Form In Me.MdiChildren
                If TypeOf f Is frmProyecto Then
                    existe = CType(f, frmProyecto)
                    Exit For
                End If
            Next

            If Not existe Is Nothing Then
                existe.Show()
                existe.Focus()
                existe.WindowState = FormWindowState.Normal
            Else
                existe = New frmProyecto()
                existe.MdiParent = Me
                existe.Show()
                existe.Focus()
            End If
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Launches the external updater with one pipe-separated argument: language, window title, this
    ''' executable's path and product version. When the PROXY setting of disco is on, four more
    ''' fields follow: server, port, user and password. For example, idioma DE without proxy gives
    ''' DE|title|path|version, because cadena stays Nothing and concatenates as empty.
    ''' </summary>
    Private Sub fActualiza(s As Object, e As EventArgs)
        Try
            Dim cadena As String = Nothing
            Dim miD As New clsDatosGenerales(disco)

            If miD.getParametro("PROXY") = True Then
                cadena = "|" + miD.getParametro("PROXYserver").ToString + "|" + miD.getParametro("PROXYport").ToString + "|" + miD.getParametro("PROXYuser").ToString + "|" + miD.getParametro("PROXYpass").ToString
            End If

            ' A pending BelvoviaLuft_Update.exe.new replaces the updater before the updater is
            ' launched.
            If IO.File.Exists(Application.StartupPath + "\BelvoviaLuft_Update.exe.new") Then
                IO.File.Copy(Application.StartupPath + "\BelvoviaLuft_Update.exe.new", Application.StartupPath + "\BelvoviaLuft_Update.exe", True)
                ' DoEvents between the file steps lets the window handle pending messages while
                ' the copy and delete run.
                Application.DoEvents()
                IO.File.Delete(Application.StartupPath + "\BelvoviaLuft_Update.exe.new")
                Application.DoEvents()
            End If

            ' Shell with Wait set to False returns at once, so this program keeps running while
            ' the updater starts. The quotes around the executable path keep spaces in the startup
            ' folder from splitting the command.
            Shell("""" + Application.StartupPath + "\BelvoviaLuft_Update.exe"" " + idioma + "|" + Me.Text + "|" + Application.ExecutablePath + "|" + Application.ProductVersion + cadena, AppWinStyle.NormalFocus, False)

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Menu handler for product forms: the clicked item's Name is the class name, and passing Me
    ''' makes the new form an MDI child.
    ''' </summary>
    Private Sub lanzaFrm(ByVal sender As Object, ByVal e As System.EventArgs)
        cargaFrm(CType(sender, ToolStripMenuItem).Name, Me)
    End Sub

    ''' <summary>
    ''' Like lanzaFrm but with no parent, so the form opens top-level; the documentation menu uses
    ''' it.
    ''' </summary>
    Private Sub lanzaFrmSP(ByVal sender As Object, ByVal e As System.EventArgs)

        cargaFrm(CType(sender, ToolStripMenuItem).Name)

    End Sub

    ''' <summary>
    ''' Opens a product form by class name. frmCNVA is resolved from the Unity container as
    ''' IFrmProducts under the name "frmCNVA". Every other name is looked up as
    ''' belvovia.catalogo.&lt;frm&gt; in this assembly and created with its parameterless
    ''' constructor. When mi is Nothing the form opens as its own top-level window, not as an MDI
    ''' child.
    ''' </summary>
    Public Sub cargaFrm(frm As String, Optional mi As Form = Nothing)

        ' Errors of any kind are caught and shown only as a message box, so a wrong Name or a
        ' failing form constructor never propagates to the menu.
        Try
            Dim f As Form = Nothing

            ' String.Equals is ordinal and case-sensitive, unaffected by Option Compare Text, so
            ' only the exact spelling frmCNVA goes to the container.
            If frm.Equals("frmCNVA") Then
                f = BelvoviaApplication.UnityContainer.Resolve(Of IFrmProducts)(frm)
            Else
                ' GetType returns Nothing for a name with no matching class. CreateInstance then
                ' throws, and the catch below shows its message.
                f = System.Activator.CreateInstance(System.Reflection.Assembly.GetExecutingAssembly().GetType("belvovia.catalogo." & frm))
            End If

            ' Setting MdiParent to Nothing leaves the form top-level. The reflection path builds a
            ' new instance on every call, so repeated clicks open several copies.
            f.MdiParent = mi
            f.Show()
            f.BringToFront()
            f.Focus()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    'ALA,ALA-S
    Sub fALA(ByVal s As Object, ByVal e As EventArgs)
        ' Handler for the mixed-heater items. The Name holds the class and the model separated by
        ' a comma, for example "frmALA,ALA-SO" splits into frmALA and ALA-SO. Only the model part
        ' is used; the class built is always frmALA.
        Try
            Dim modelos As String() = Split(CType(s, ToolStripMenuItem).Name, ",")

            Dim fm As Object = New frmALA(modelos(1))

            ' fm is declared Object, so MdiParent, Show, BringToFront and Focus are resolved as
            ' late-bound calls at run time.
            fm.MdiParent = Me
            fm.Show()
            fm.BringToFront()
            fm.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Handler for the Presion and Caudal items. For example, "frmRSNM,false" splits into frmRSNM
    ''' and "false", which Visual Basic's implicit conversion turns into the Boolean False. The
    ''' Select Case, case-insensitive here, then picks the constructor that receives it.
    ''' </summary>
    Sub fSD(ByVal s As Object, ByVal e As EventArgs)
        Try
            Dim modelos As String() = Split(CType(s, ToolStripMenuItem).Name, ",")
            Dim pca As Boolean = modelos(1)
            Dim cual As Object = New Form
            Select Case modelos(0)
                Case "frmMWSK"
                    cual = New frmMWSK(pca)
                Case "frmRSNM"
                    cual = New frmRSNM(pca)
                Case "frmMAKS"
                    cual = New frmMAKS(pca)
            End Select


            ' cual is an Object, so these calls are late-bound on whichever form the Select Case
            ' created.
            cual.MdiParent = Me
            cual.Show()
            cual.BringToFront()
            cual.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub clickHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        MsgBox(CType(sender, ToolStripMenuItem).Name)
    End Sub

    ''' <summary>
    ''' Reads the library versions on a separate STA thread so Load is not held up by file access.
    ''' Nothing waits for the thread, so the shared dll fields may still be Nothing while the window
    ''' first shows.
    ''' </summary>
    Sub miraDll()
        Dim hiloDLL As New Thread(AddressOf librerias)
        hiloDLL.SetApartmentState(ApartmentState.STA)
        hiloDLL.Start()
    End Sub

    Sub librerias()
        ' Each value is the ProductVersion from the file's version resource, read from the startup
        ' folder next to the executable.
        dllControles = FileVersionInfo.GetVersionInfo(Application.StartupPath + "\controles.dll").ProductVersion
        dllDatos = FileVersionInfo.GetVersionInfo(Application.StartupPath + "\datos.dll").ProductVersion
        dllInformes = FileVersionInfo.GetVersionInfo(Application.StartupPath + "\BELVOVIA.Reports.Products.dll").ProductVersion
        dllClcCarga = FileVersionInfo.GetVersionInfo(Application.StartupPath + "\eCargaCalc.dll").ProductVersion
        dllDoc = FileVersionInfo.GetVersionInfo(Application.StartupPath + "\belvovia.Luft.Documentation.API.Client.dll").ProductVersion
        dllPIM = FileVersionInfo.GetVersionInfo(Application.StartupPath + "\belvovia.PIM.API.Client.dll").ProductVersion
        dllAgua = FileVersionInfo.GetVersionInfo(Application.StartupPath + "\SelroLix.dll").ProductVersion
        dllDif = FileVersionInfo.GetVersionInfo(Application.StartupPath + "\ZenlaTo.dll").ProductVersion
        dllDifC = FileVersionInfo.GetVersionInfo(Application.StartupPath + "\ZenlaToC.dll").ProductVersion
        dllBk = FileVersionInfo.GetVersionInfo(Application.StartupPath + "\BELVOVIA.Calculators.SoldeVo.dll").ProductVersion
        dllSD = FileVersionInfo.GetVersionInfo(Application.StartupPath + "\PelnoNia.dll").ProductVersion
        dllVR = FileVersionInfo.GetVersionInfo(Application.StartupPath + "\ZenvaLio.dll").ProductVersion
        dllFilter = FileVersionInfo.GetVersionInfo(Application.StartupPath + "\PeldaLix.dll").ProductVersion
        dllGIT = FileVersionInfo.GetVersionInfo(Application.StartupPath + "\GalvaVia.dll").ProductVersion
        dllKLP = FileVersionInfo.GetVersionInfo(Application.StartupPath + "\QuaviLia.dll").ProductVersion
        dllAUDIX = FileVersionInfo.GetVersionInfo(Application.StartupPath + "\TorraTec.dll").ProductVersion
        dllPlenum = FileVersionInfo.GetVersionInfo(Application.StartupPath + "\SelroLix.dll").ProductVersion
        dllBIMLuft = FileVersionInfo.GetVersionInfo(Application.StartupPath + "\BELVOVIA.Calculators.BraleTec.dll").ProductVersion
        dllBIMWasser = FileVersionInfo.GetVersionInfo(Application.StartupPath + "\SelteTra.dll").ProductVersion

    End Sub

#Disable Warning IDE1006 ' Naming Styles
    ''' <summary>
    ''' Startup sequence; the order carries dependencies noted at each step. All steps share one
    ''' Try: an error reports through msgError and skips the remaining steps.
    ''' </summary>
    Private Sub frmContenedor_Load(sender As Object, e As EventArgs) Handles Me.Load
#Enable Warning IDE1006 ' Naming Styles
        Try
            ' revisaBIM must run first. The withBIMLinear and withBIMTrimble flags it sets from
            ' the launch values steer most later steps and the menu content.
            revisaBIM()
            ' The MDI client area among the form's controls; its Paint and Resize handlers draw
            ' the background. (user32's GetWindow walk exists only on Windows.)
            Myclient = Me.Controls.OfType(Of MdiClient)().FirstOrDefault()

            ' A fresh table is in place before anything calls SacaError; revisainstalacion fills
            ' it through cargaTextos.
            textosTB = New DataTable

            AutoScaleMode = Windows.Forms.AutoScaleMode.Dpi

            ' In linear BIM mode the window cannot be maximized and the library version scan is
            ' skipped.
            If withBIMLinear Then Me.MaximizeBox = False

            If Not withBIMLinear Then miraDll()

            ' creaCarpetas moves xFile.skc and zFile.skc from the galery folder into pathDatos on
            ' a first run; revisaDatos then expects to find them there.
            creaCarpetas()

            ' revisaDatos runs before revisainstalacion, so the settings it migrates are the ones
            ' revisainstalacion reads for language and database.
            revisaDatos()

            revisainstalacion()

            ' sacaVersion needs disco and corIdioma needs idioma, and revisainstalacion has just
            ' set both.
            sacaVersion()

            corIdioma()

            ' The menu and directory panel depend on idioma and textosTB, so they are built only
            ' after the language is known.
            If Not withBIMLinear Then miraMenuContainer()

            If Not withBIMLinear Then cargaMenuFast()

            ' No project is active at start, so datosProyecto later shows the default label.
            ProActID = 0
            ProActCod = ""
            ProActDatos = ""


            If Not withBIMLinear Then
                ' The lock helper is bound to the chosen database, and miraRed clears locks on a
                ' background thread.
                miRed = New clases.clsRed(disco)
                miraRed()
            End If


            If Not withBIMLinear Then
                cargaStrip()
            Else
                ' In linear BIM mode the status strip with the project and documentation buttons
                ' is hidden instead of labelled.
                ssTotal.Visible = False
            End If


            If Not withBIMLinear Then datosProyecto()

            ' frmLinearBIM opens the one form requested by xForm, or ends the program when the
            ' code is unknown.
            If withBIMLinear Then frmLinearBIM()

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

#Disable Warning IDE1006 ' Naming Styles
    ''' <summary>
    ''' Draws the MDI background on every repaint. The area is cleared to white, the background
    ''' image is stretched to the form's width and its height minus 50 pixels, three centred text
    ''' lines are drawn, and the logo is placed. The version line reads "Version x+ | Net DB ",
    ''' where x is the assembly version and the plus appears only when withBIM is set.
    ''' </summary>
    Private Sub Myclient_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Myclient.Paint
#Enable Warning IDE1006 ' Naming Styles
        Dim g As Drawing.Graphics = e.Graphics

        ' The text bands start at y 10, 35 and 50 and span the form's full Width, so centred
        ' StringFormat puts each line in the middle. They use the form's size, not the client
        ' area's.
        Dim tituloRect As New Rectangle(0, 10, Width, 25)
        Dim versionRect As New Rectangle(0, 35, Width, 20)
        Dim derechosRect As New Rectangle(0, 50, Width, 20)


        Dim miStFormat As New StringFormat
        miStFormat.Alignment = StringAlignment.Center
        miStFormat.LineAlignment = StringAlignment.Center

        Dim miBrush As Brush

        g.Clear(Color.White)
        g.DrawImage(My.Resources.fondo, 0, 0, Width, Height - 50)

        Dim miFont As New Font("Tahoma", 14, FontStyle.Bold)
        miBrush = New SolidBrush(Color.FromArgb(0, 153, 89))
        g.DrawString("BELVOVIALuft Auslegungsprogramm", miFont, miBrush, tituloRect, miStFormat)

        miFont = New Font("Tahoma", 10, FontStyle.Regular)
        miBrush = New SolidBrush(Color.DarkGray)
        g.DrawString(String.Format("Version {0}{1} |{2}", My.Application.Info.Version.ToString, If(withBIM, "+", ""), mensaje), miFont, miBrush, versionRect, miStFormat)

        miFont = New Font("Tahoma", 10, FontStyle.Regular)
        miBrush = New SolidBrush(Color.DarkGray)
        g.DrawString(My.Application.Info.Copyright, miFont, miBrush, derechosRect, miStFormat)

        ' The x value centres the logo: with Width 1000 and the 233-pixel bitmap, (1000 - 233) \ 2
        ' = 383. The y value is Height minus 2.5 logo heights, so 64 * 2.5 = 160 pixels above the
        ' form's bottom edge.
        g.DrawImage(miBitmap, New Point((Me.Width - miBitmap.Width) \ 2, Me.Height - miBitmap.Height * 2.5))

        If Not withBIMLinear Then
            ' The directory panel is recentred in its parent's client area on each paint, so it
            ' follows resizes. For example, a client 1200 wide and a panel 400 wide give a left
            ' edge of 400. mFast exists only outside linear BIM mode, hence the check.
            mFast.Location = New System.Drawing.Point((mFast.Parent.ClientSize.Width - mFast.Width) \ 2, (mFast.Parent.ClientSize.Height - mFast.Height) \ 2)
        End If

        e.Dispose()
    End Sub
#Disable Warning IDE1006 ' Naming Styles
    ''' <summary>
    ''' Refresh forces a full repaint on every resize. Without it, only newly exposed strips would
    ''' be painted, and the centred text, stretched image and logo would keep stale positions.
    ''' </summary>
    Private Sub Myclient_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Myclient.Resize
#Enable Warning IDE1006 ' Naming Styles
        Myclient.Refresh()
    End Sub


#Disable Warning IDE1006 ' Naming Styles
    ''' <summary>
    ''' Centres a control in its parent's client area using integer division. For example, a client
    ''' height of 700 and a control height of 301 give a top of (700 - 301) \ 2 = 199. The argument
    ''' must be a Control that already has a parent.
    ''' </summary>
    Private Sub Centrar(ByVal Objeto As Object)
#Enable Warning IDE1006 ' Naming Styles
        Dim objeto2 As Control = CType(Objeto, Control)
        objeto2.Top = (objeto2.Parent.ClientSize.Height - objeto2.Height) \ 2
        objeto2.Left = (objeto2.Parent.ClientSize.Width - objeto2.Width) \ 2
    End Sub

    ''' <summary>
    ''' Replaces textosTB with the TEXTO group for the current idioma. Labels and messages looked up
    ''' through SacaError come from this table, so it is reloaded after each language change.
    ''' </summary>
    Public Sub cargaTextos()
        Dim miT As New datos.Aplicacion.Grupos.clsIdiomas(idioma, "TEXTO")
        textosTB = miT.getListadoDT
    End Sub

    ''' <summary>
    ''' Prepares the data area in three independent Try blocks: cleaning, creating folders, seeding
    ''' files. A failure in one reports objError but does not skip the others.
    ''' </summary>
    Public Sub creaCarpetas()
        'Borramos todos los archivos temporales
        Try
            xVarios.aSegDir(pathDatos)
            ' Temporary PDF files left by the program in the system temp folder are removed at
            ' every start.
            Reports.Helper.FileHelper.PDFTmpFilesDelete(IO.Path.GetTempPath(), "Belvovia")
        Catch ex As Exception
            msgError(objError)
        End Try


        Try
            ' rutaTemp and the FileStore folder under pathDatos are each created if missing and
            ' then passed to aSegDir.
            If Not IO.Directory.Exists(rutaTemp) Then
                IO.Directory.CreateDirectory(rutaTemp)
            End If
            xVarios.aSegDir(rutaTemp)

            If Not IO.Directory.Exists(pathDatos + "\FileStore") Then
                IO.Directory.CreateDirectory(pathDatos + "\FileStore")
            End If
            xVarios.aSegDir(pathDatos + "\FileStore")

        Catch ex As Exception
            msgError(objError)
        End Try

        Try
            ' Each seed file is moved only when pathDatos lacks it, so an existing settings file
            ' is not overwritten here. Because Move consumes the galery copy, later runs find
            ' nothing to seed.
            If Not IO.File.Exists(pathDatos + "\xFile.skc") Then
                If IO.File.Exists(Application.StartupPath + "\galery\xFile.skc") Then
                    xVarios.aSegFile(Application.StartupPath + "\galery\xFile.skc")
                    IO.File.Move(Application.StartupPath + "\galery\xFile.skc", pathDatos + "\xFile.skc")
                End If
            End If

            If Not IO.File.Exists(pathDatos + "\zFile.skc") Then
                If IO.File.Exists(Application.StartupPath + "\galery\zFile.skc") Then
                    xVarios.aSegFile(Application.StartupPath + "\galery\zFile.skc")
                    IO.File.Move(Application.StartupPath + "\galery\zFile.skc", pathDatos + "\zFile.skc")
                End If
            End If
        Catch ex As Exception
            msgError(objError)
        End Try

    End Sub

    ''' <summary>
    ''' Outside linear BIM mode, the user lock and the other lock held by miRed are released before
    ''' the process ends. End after Application.Exit stops the process at once, including any
    ''' background thread still running. frmLinearBIM also calls this directly to quit.
    ''' </summary>
    Private Sub frmClosed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Closed

        Try
            If Not withBIMLinear Then
                miRed.unUserLock()
                miRed.unCeroLock()
            End If
        Catch ex As Exception
            msgError(objError)
        End Try

        System.Windows.Forms.Application.Exit()
        End
    End Sub

    ''' <summary>
    ''' Chooses the language and the database path. A language passed in xIdioma, after idiomaParam
    ''' has checked it, takes precedence over the stored one. disco comes from the local settings,
    ''' and each failed check below sets it back to local.
    ''' </summary>
    Public Sub revisainstalacion()

        Try
            idiomaParam()

            Dim miD As New datos.Aplicacion.clsDatosGenerales(local)

            If xIdioma = "" Then
                idioma = miD.getIdioma
            Else
                idioma = xIdioma
            End If
            ' Texts are loaded as soon as idioma is fixed, because the error messages below are
            ' looked up in textosTB.
            cargaTextos()
            disco = miD.getDB

            ' An empty stored path means no network database is configured, so the local file is
            ' used without further checks.
            If disco = "" Then
                disco = local
                Exit Sub
            End If

            ' A configured file that no longer exists shows message 931 and falls back to the
            ' local file.
            If Not IO.File.Exists(disco) Then
                msgError(SacaError("931", textosTB))
                disco = local
                Exit Sub
            Else
                Try
                    Dim miD2 As New datos.Aplicacion.clsDatosGenerales(disco)
                    Dim newDB As Integer = miD2.getVerDB
                    Dim verDB As Integer = miD.getVerDBCompatible
                    ' Any difference falls back to local. For example, a network file reporting
                    ' version 5 while the local settings accept 4 shows 932, and so does one
                    ' reporting 3.
                    If newDB <> verDB Then
                        msgError(SacaError("932", textosTB))
                        disco = local
                        Exit Sub
                    End If
                Catch ex As datos.Excepcion.clsError
                    ' A network file that raises clsError while its version is read shows 933 and
                    ' is likewise replaced by local.
                    msgError(SacaError("933", textosTB))
                    disco = local
                    Exit Sub
                End Try
            End If

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Upgrades the working settings file xFile.skc when zFile.skc has a newer schema version. Both
    ''' files are backed up as .old first. On an upgrade, selected settings move from xFile into
    ''' zFile, projects, lines and documents are read from xFile, and xFile is overwritten with
    ''' zFile. The records are then written back. Errors restore xFile from its backup, and zFile is
    ''' always restored at the end.
    ''' </summary>
    Public Sub revisaDatos()
        ' Backups left from a previous run are removed before new ones are made.
        IO.File.Delete(pathDatos + "\xFile.old")
        IO.File.Delete(pathDatos + "\zFile.old")

        Dim file As String = pathDatos + "\zFile.skc"
        Dim file2 As String = pathDatos + "\xFile.skc"

        Try
            Dim fileO As String = pathDatos + "\dFile.skc"
            ' When a dFile.skc exists in pathDatos, it replaces zFile.skc before the version
            ' check. Any failure in this step is ignored.
            If IO.File.Exists(fileO) Then
                IO.File.Copy(fileO, file, True)
            End If
        Catch ex As Exception
        End Try

        Try

            ' On a first run without xFile.skc, it is created from zFile.skc. Both versions then
            ' match and no migration follows.
            If Not IO.File.Exists(file2) Then
                IO.File.Copy(file, file2, True)
            End If

            Dim miDG As New datos.Aplicacion.clsDatosGenerales(file2, "")
            Dim miDG2 As New datos.Aplicacion.clsDatosGenerales(file, "")

            ' The .old copies are what the catch blocks and the Finally block restore from.
            IO.File.Copy(file2, file2.Replace("skc", "old"), True)
            IO.File.Copy(file, file.Replace("skc", "old"), True)

            Dim verOLD As Integer = miDG.getVerDB

            ' Migration happens only when zFile's version is strictly higher; an equal or lower
            ' version leaves xFile untouched apart from the backups.
            If miDG2.getVerDB > verOLD Then

                ' Only these named settings carry over: language, database path, header and
                ' footer, mail, proxy and the PIM key. Every other setting in the upgraded xFile
                ' takes zFile's value.
                miDG2.setParametro("Idioma", miDG.getIdioma)
                miDG2.setParametro("BaseDatos", miDG.getDB)
                miDG2.setParametro("cabecera", miDG.getParametro("cabecera"))
                miDG2.setParametro("pie", miDG.getParametro("pie"))
                miDG2.setParametro("SMTPserver", miDG.getParametro("SMTPserver"))
                miDG2.setParametro("SMTPcta", miDG.getParametro("SMTPcta"))
                miDG2.setParametro("SMTPpass", miDG.getParametro("SMTPpass"))
                miDG2.setParametro("MAILcc", miDG.getParametro("MAILcc"))
                miDG2.setParametro("RemiteCC", miDG.getParametro("RemiteCC"))
                miDG2.setParametro("sd_salto", miDG.getSDsalto)
                miDG2.setParametro("PROXY", miDG.getParametro("PROXY"))
                miDG2.setParametro("PROXYserver", miDG.getParametro("PROXYserver"))
                miDG2.setParametro("PROXYport", miDG.getParametro("PROXYport"))
                miDG2.setParametro("PROXYuser", miDG.getParametro("PROXYuser"))
                miDG2.setParametro("PROXYpass", miDG.getParametro("PROXYpass"))
                miDG2.setParametro("APIPIM", miDG.getParametro("APIPIM"))
                miDG2.setDatos()
                miDG2.cierraDatos()

                Dim ds As DataSet
                ' llenaProyecto receives False when the old version is below 20081101 and True
                ' otherwise. The data set must be read now, before the next line overwrites xFile.
                ds = New clsProyecto(file2).llenaProyecto(IIf(verOLD < 20081101, False, True))

                ' From here on, xFile has zFile's schema and the merged settings, and the saved
                ' projects are inserted into it.
                IO.File.Copy(file, file2, True)
                Dim miP As datos.Aplicacion.clsProyectos
                Dim miL As datos.Aplicacion.clsProyectoLineas
                Dim miDoc As datos.Aplicacion.clsProyectoDocumentos

                For Each prow As DataRow In ds.Tables("PROYECTOS").Rows
                    ' Each project is written through a new clsProyectos, and every column value
                    ' is passed under its upper-cased column name.
                    miP = New datos.Aplicacion.clsProyectos(file2)
                    For Each pcol As DataColumn In ds.Tables("PROYECTOS").Columns
                        miP.setParametro(pcol.ColumnName.ToUpper, prow(pcol))
                    Next
                    miP.setDatos()

                    ' Lines are matched to their project by the old ID. The inner loop first
                    ' copies ID_PROYECTO and then overwrites it with miP's ID after setDatos. For
                    ' example, old project 7 saved again as 3 gets its lines written with 3.
                    For Each lrow As DataRow In ds.Tables("LINEAS").Select("Id_Proyecto =" & prow("ID"))
                        miL = New datos.Aplicacion.clsProyectoLineas(file2)
                        For Each lcol As DataColumn In ds.Tables("LINEAS").Columns
                            miL.setParametro(lcol.ColumnName.ToUpper, lrow(lcol))
                            If lcol.ColumnName.ToUpper = "ID_PROYECTO" Then miL.setParametro(lcol.ColumnName.ToUpper, miP.getParametro("ID"))
                        Next
                        miL.setDatos()

                    Next

                    ' The DOCUMENTOS table is optional and is processed only when the data set
                    ' contains it. Its rows are remapped to the new project ID the same way as
                    ' lines.
                    If ds.Tables.Contains("DOCUMENTOS") Then
                        For Each lrow As DataRow In ds.Tables("DOCUMENTOS").Select("Id_Proyecto =" & prow("ID"))
                            miDoc = New datos.Aplicacion.clsProyectoDocumentos(file2)
                            For Each lcol As DataColumn In ds.Tables("DOCUMENTOS").Columns
                                miDoc.setParametro(lcol.ColumnName.ToUpper, lrow(lcol))
                                If lcol.ColumnName.ToUpper = "ID_PROYECTO" Then miDoc.setParametro(lcol.ColumnName.ToUpper, miP.getParametro("ID"))
                            Next
                            miDoc.setDatos()

                        Next
                    End If


                Next
                ds.Dispose()
            End If
            miDG.cierraDatos()
            miDG2.cierraDatos()
        Catch ex As datos.Excepcion.clsError
            ' Restoring xFile from its backup leaves the previous working file in place after a
            ' failed migration.
            If IO.File.Exists(file2.Replace("skc", "old")) Then IO.File.Copy(file2.Replace("skc", "old"), file2, True)
            msgError(ex)
        Catch ex As Exception
            If IO.File.Exists(file2.Replace("skc", "old")) Then IO.File.Copy(file2.Replace("skc", "old"), file2, True)
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        Finally
            ' Runs on every path, so zFile.skc ends identical to its state before the settings
            ' were written into it.
            If IO.File.Exists(file.Replace("skc", "old")) Then IO.File.Copy(file.Replace("skc", "old"), file, True)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the Local/Net suffix that Myclient_Paint draws; under Option Compare Text the
    ''' comparison with local ignores case.
    ''' </summary>
    Public Sub sacaVersion()
        Dim miD As New datos.Aplicacion.clsDatosGenerales(local)

        If disco = local Then
            mensaje = " Local DB"
        Else
            mensaje = " Net DB "
        End If
    End Sub

    ''' <summary>
    ''' Picks the image gallery folder. HU, NL and PL use the English folder, and any other code
    ''' uses its own; for example, DE gives galery\DE\ under the startup path.
    ''' </summary>
    Public Sub corIdioma()
        Select Case idioma
            Case "HU", "NL", "PL"
                rutaGaleria = Application.StartupPath & "\galery\EN\"
            Case Else
                rutaGaleria = Application.StartupPath & "\galery\" & idioma & "\"
        End Select
    End Sub

    ''' <summary>
    ''' Creates the directory panel as an MDI child and keeps it in mFast. Paint recentres it, and a
    ''' language change keeps it open instead of disposing it.
    ''' </summary>
    Private Sub cargaMenuFast()
        mFast = New frmDirectorio()
        mFast.MdiParent = Me

        mFast.Show()
        mFast.BringToFront()
    End Sub

    ''' <summary>
    ''' Sets the documentation button text from key DOCU in textosTB; called again after a language
    ''' change.
    ''' </summary>
    Public Sub cargaStrip()
        btnDoc.Text = SacaError("DOCU", textosTB).Trim
    End Sub

    ''' <summary>
    ''' Opens the public website in the default browser through the shell.
    ''' </summary>
    Private Sub belvovia_Click(sender As Object, e As EventArgs) Handles belvovia.Click
        Process.Start("https://belvovia.com")
    End Sub

    Private Sub btnProyecto_Click(sender As Object, e As EventArgs) Handles btnProyecto.Click
        xVarios.abrePro(Me)
    End Sub

    ''' <summary>
    ''' Opens the documentation form top-level, the same as the 3100 menu item.
    ''' </summary>
    Private Sub btnDoc_Click(sender As Object, e As EventArgs) Handles btnDoc.Click
        cargaFrm("frmDocumentos", Nothing)
    End Sub

    ''' <summary>
    ''' When both ID and code are set, shows the active project's code on the status strip button
    ''' and its details as the strip's tooltip. Otherwise the button shows the text of key 201. For
    ''' example, ProActID 12 with code "  P-01 " shows "P-01".
    ''' </summary>
    Public Sub datosProyecto()

        If ProActID <> 0 AndAlso ProActCod <> "" Then
            btnProyecto.Text = ProActCod.Trim
            ttForm.SetToolTip(ssTotal, ProActDatos.Trim)
            Exit Sub
        End If

        btnProyecto.Text = SacaError("201", textosTB).Trim
    End Sub

    ''' <summary>
    ''' Clears locks on a separate STA thread so Load is not held up by database access. The thread
    ''' uses miRed, so miRed must be assigned before this call.
    ''' </summary>
    Public Sub miraRed()
        Dim hiloDLL As New Thread(AddressOf revisaRed)
        hiloDLL.SetApartmentState(ApartmentState.STA)
        hiloDLL.Start()
    End Sub

    ''' <summary>
    ''' The zero lock is released before the user lock; both calls go to the clsRed bound to the
    ''' current disco.
    ''' </summary>
    Public Sub revisaRed()
        miRed.unCeroLock()
        miRed.unUserLock()
    End Sub


    ''' <summary>
    ''' Derives the BIM flags from launch values. When Server is set and xForm is not blank, an
    ''' xForm of "trimble" in any letter case sets withBIMTrimble, and any other value sets
    ''' withBIMLinear. withBIM is then set if either flag is. For example, "Trimble" selects Trimble
    ''' mode, while "BKAEN" selects linear mode and later opens frmBKAEN.
    ''' </summary>
    Public Sub revisaBIM()
        If Not IsNothing(Server) AndAlso Not (String.IsNullOrEmpty(xForm) Or String.IsNullOrWhiteSpace(xForm)) Then
            If xForm.ToLower.Equals("trimble") Then
                withBIMTrimble = True
            Else
                withBIMLinear = True
            End If
        End If
        If withBIMTrimble Or withBIMLinear Then
            withBIM = True
        End If
    End Sub

    ''' <summary>
    ''' Normalises a passed language. A value found inside "DE EN ES FR" is kept, anything else
    ''' becomes EN, and an empty value stays empty so the stored language is used. For example, "FR"
    ''' is found at index 9 and kept, while "IT" is not found and becomes "EN". IndexOf is
    ''' case-sensitive despite Option Compare Text, so "fr" also becomes "EN".
    ''' </summary>
    Public Sub idiomaParam()
        If Not String.IsNullOrEmpty(xIdioma) Then
            If Not "DE EN ES FR".IndexOf(xIdioma) > -1 Then xIdioma = "EN"
        End If
    End Sub
    ''' <summary>
    ''' Maps the short product code in xForm (trimmed, and matched case-insensitively under Option
    ''' Compare Text) to a form class and opens it as an MDI child. Most codes just gain the frm
    ''' prefix, but some map to another class: DSCPL to frmDSCPLASTER, VRAR to frmVRARnew, PIANO to
    ''' frmPIANONew and CSL to frmCULTRASL.
    ''' </summary>
    Public Sub frmLinearBIM()
        Try
            If String.IsNullOrEmpty(xForm) Then Exit Sub

            Select Case xForm.Trim
                Case "BKAEN"
                    cargaFrm("frmBKAEN", Me)
                Case "BKPEN"
                    cargaFrm("frmBKPEN", Me)
                Case "BSKRPR"
                    cargaFrm("frmBSKRPR", Me)
                Case "BSKRPREU"
                    cargaFrm("frmBSKRPREU", Me)
                Case "SVAFF"
                    cargaFrm("frmSVAFF", Me)
                Case "SVAFS"
                    cargaFrm("frmSVAFS", Me)
                Case "DQJ"
                    cargaFrm("frmDQJ", Me)
                Case "DO"
                    cargaFrm("frmDO", Me)
                Case "DQF"
                    cargaFrm("frmDQF", Me)
                Case "DHV"
                    cargaFrm("frmDHV", Me)
                Case "DQJSL"
                    cargaFrm("frmDQJSL", Me)
                Case "DQJSLC"
                    cargaFrm("frmDQJSLC", Me)
                Case "DQJAR"
                    cargaFrm("frmDQJAR", Me)
                Case "DQJF"
                    cargaFrm("frmDQJF", Me)
                Case "COMBIDQJ"
                    cargaFrm("frmCOMBIDQJ", Me)
                Case "PIL"
                    cargaFrm("frmPIL", Me)
                Case "COMBIPIL"
                    cargaFrm("frmCOMBIPIL", Me)
                Case "BDA"
                    cargaFrm("frmBDA", Me)
                Case "MINOPAB"
                    cargaFrm("frmMINOPAB", Me)
                Case "SARQP"
                    cargaFrm("frmSARQP", Me)
                Case "DSC"
                    cargaFrm("frmDSC", Me)
                Case "DSCL"
                    cargaFrm("frmDSCL", Me)
                Case "DSCPL"
                    cargaFrm("frmDSCPLASTER", Me)
                Case "DSCXL"
                    cargaFrm("frmDSCXL", Me)
                Case "DSCXLS"
                    cargaFrm("frmDSCXLS", Me)
                Case "DSX"
                    cargaFrm("frmDSX", Me)
                Case "DSXL"
                    cargaFrm("frmDSXL", Me)
                Case "DSXW"
                    cargaFrm("frmDSXW", Me)
                Case "COMBIDSC"
                    cargaFrm("frmCOMBIDSC", Me)
                Case "MINODSX"
                    cargaFrm("frmMINODSX", Me)
                Case "PUSH"
                    cargaFrm("frmPUSH", Me)
                Case "QA"
                    cargaFrm("frmQA", Me)
                Case "4DF"
                    cargaFrm("frm4DF", Me)
                Case "4DE"
                    cargaFrm("frm4DE", Me)
                Case "DBB"
                    cargaFrm("frmDBB", Me)
                Case "IKA"
                    cargaFrm("frmIKA", Me)
                Case "IDA"
                    cargaFrm("frmIDA", Me)
                Case "DAV"
                    cargaFrm("frmDAV", Me)
                Case "IGA"
                    cargaFrm("frmIGA", Me)
                Case "CDD"
                    cargaFrm("frmCDD", Me)
                Case "DSA"
                    cargaFrm("frmDSA", Me)
                Case "MINODSA"
                    cargaFrm("frmMINODSA", Me)
                Case "TVO"
                    cargaFrm("frmTVO", Me)
                Case "STV"
                    cargaFrm("frmSTV", Me)
                Case "WDA"
                    cargaFrm("frmWDA", Me)
                Case "VPEX"
                    cargaFrm("frmVPEX", Me)
                Case "VQEX"
                    cargaFrm("frmVQEX", Me)
                Case "VREX"
                    cargaFrm("frmVREX", Me)
                Case "VLV"
                    cargaFrm("frmVLV", Me)
                Case "VMPR"
                    cargaFrm("frmVMPR", Me)
                Case "VMPQ"
                    cargaFrm("frmVMPQ", Me)
                Case "VRAR"
                    cargaFrm("frmVRARnew", Me)
                Case "VRAQ"
                    cargaFrm("frmVRAQnew", Me)
                Case "VARS"
                    cargaFrm("frmVARS", Me)
                Case "VAQS"
                    cargaFrm("frmVAQS", Me)
                Case "PIANO"
                    cargaFrm("frmPIANONew", Me)
                Case "VAS"
                    cargaFrm("frmVAS", Me)
                Case "MAKS"
                    cargaFrm("frmMAKS", Me)
                Case "MWKS"
                    cargaFrm("frmMWSK", Me)
                Case "RSNM"
                    cargaFrm("frmRSNM", Me)
                Case "AUDIX"
                    cargaFrm("frmAUDIX", Me)
                Case "KG"
                    cargaFrm("frmKG", Me)
                Case "KGRR"
                    cargaFrm("frmKGRR", Me)
                Case "IBQ"
                    cargaFrm("frmIBQ", Me)
                Case "IBR"
                    cargaFrm("frmIBR", Me)
                Case "AL"
                    cargaFrm("frmAL", Me)
                Case "BSG"
                    cargaFrm("frmBSG", Me)
                Case "PA"
                    cargaFrm("frmPA", Me)
                Case "LK"
                    cargaFrm("frmLK", Me)
                Case "DBBRR"
                    cargaFrm("frmDBBRR", Me)
                Case "WGA"
                    cargaFrm("frmWGA", Me)
                Case "LWD"
                    cargaFrm("frmLWD", Me)
                Case "HK"
                    cargaFrm("frmHK", Me)
                Case "JK"
                    cargaFrm("frmJK", Me)
                Case "FKF"
                    cargaFrm("frmFKF", Me)
                Case "FKU"
                    cargaFrm("frmFKU", Me)
                Case "FKW"
                    cargaFrm("frmFKW", Me)
                Case "CNVA"
                    cargaFrm("frmCNVA", Me)
                Case "CNV"
                    cargaFrm("frmCNV", Me)
                Case "AQS"
                    cargaFrm("frmAQS", Me)
                Case "CTT"
                    cargaFrm("frmCTT", Me)
                Case "NBS"
                    cargaFrm("frmNBS", Me)
                Case "CSL"
                    cargaFrm("frmCULTRASL", Me)
                Case "D601"
                    cargaFrm("frmD601", Me)
                Case Else
                    ' frmClosed ends the whole process, so an unrecognised xForm leaves no window
                    ' open.
                    frmClosed(Me, Nothing)
            End Select
        Catch ex As Exception
            ' Errors raised in this method show their message, and the program stays open with no
            ' product form.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

End Class
