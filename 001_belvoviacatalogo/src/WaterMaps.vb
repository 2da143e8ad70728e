Imports AutoMapper

''' <summary>
''' The maps the water-unit screens need when they add a result row to their store (the static
''' Mapper.Map(Of ListadoXxxDTO)(row)): each calculator row maps to its store row by name. Called
''' from the one Mapper.Initialize at the start: cfg => WaterMaps.Add(cfg).
''' </summary>
Public Module WaterMaps
    Public Sub Add(cfg As IMapperConfigurationExpression)
        cfg.CreateMap(Of SelroLix.DTOs.CnvDTO, BELVOVIA.Reports.Catalogo.DTO.Lw.Cnv.ListadoCnvDTO)()
        cfg.CreateMap(Of SelroLix.CNVA.DTOs.CnvaDTO, BELVOVIA.Reports.Catalogo.DTO.Lw.Cnva.ListadoCnvaDTO)()
        cfg.CreateMap(Of SelroLix.CNVA.DTOs.CnvaDTO, BELVOVIA.Reports.Products.DTO.CnvaDataSheetDTO)()
        cfg.CreateMap(Of SelroLix.CULTRASL.CULTRASLDTO, BELVOVIA.Reports.Catalogo.DTO.Lw.Csl.ListadoCslDTO)()
        cfg.CreateMap(Of SelroLix.AQS.AquarisDTO, BELVOVIA.Reports.Catalogo.DTO.Lw.Aqs.ListadoAqsDTO)()
        cfg.CreateMap(Of SelroLix.CTT.DTOs.CttDTO, BELVOVIA.Reports.Catalogo.DTO.Lw.Ctt.ListadoCttDTO)()
        cfg.CreateMap(Of SelroLix.NBS.DTOs.NBSDTO, BELVOVIA.Reports.Catalogo.DTO.Lw.Nbs.ListadoNbsDTO)()
    End Sub
End Module
