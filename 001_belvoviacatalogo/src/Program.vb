''' <summary>
''' The start: a Unity container, the services of BelvoviaApplication and the main window.
''' </summary>
Module Program
  ''' <summary>
  ''' The BIM globals that frmContainer reads. A BIM host starts the program with the product code,
  ''' the language and the file that receives the export; a plain start leaves them empty, which is
  ''' not the BIM mode.
  ''' </summary>
  Public xIdioma As String = ""
  Public xForm As String = ""
  Public Server As Object = Nothing

  <STAThread>
  Sub Main(args As String())
    If args.Length >= 3 Then xForm = args(0) : xIdioma = args(1) : Server = args(2)
    Application.EnableVisualStyles()
    Application.SetCompatibleTextRenderingDefault(False)
    ' The one AutoMapper configuration: the maps that the stores and data sheets call through the
    ' static Mapper.Map.
    AutoMapper.Mapper.Initialize(Sub(cfg)
                                   WaterMaps.Add(cfg)
                                   cfg.CreateMap(Of TorraTec.Audix.DTOs.AudixDTO, BELVOVIA.Reports.Catalogo.DTO.Audix.ListadoAudixDTO)()
                                   cfg.CreateMap(Of BELVOVIA.Calculators.SLDTO.GIT.Rejilla_DTO, BELVOVIA.Reports.Products.DTO.GitDataSheetDTO)()
                                   cfg.CreateMap(Of BELVOVIA.Calculators.SLDTO.FIL.Filtro_DTO, BELVOVIA.Reports.Products.DTO.FilDataSheetDTO)()
                                 End Sub)
    BelvoviaApplication.ConfigureServices(New Unity.UnityContainer())
    BelvoviaApplication.Start("frmContainer")
  End Sub
End Module
