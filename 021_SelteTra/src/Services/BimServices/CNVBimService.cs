using SelteTra.DTOs.AccessoriesDTOs;
using SelteTra.DTOs.AttributesDTOs;
using SelteTra.DTOs.CoolingDataDTO;
using SelteTra.DTOs.DataPointsDTOs;
using SelteTra.DTOs.ExportsDTOs;
using SelteTra.DTOs.HeatingDataDTO;
using SelteTra.DTOs.ParametersDTOs;
using SelteTra.DTOs.UnitsDTOs;
using SelteTra.DTOs.VariablesGeoDTOs;
using SelteTra.DTOs.VentilationDataDTO;
using System;
using System.Collections.Generic;

namespace SelteTra.Services.BimServices
{
    /// <summary>
    /// Builds the BIM export of a CNV passive floor convector (heating only) from the calculated row in dPoint.
    /// </summary>
    public class CNVBimService : BimService<CNVDimensionDTO>, ICNVBimService
    {
        private CNVDataPointDTO _dPoint;

        public string idioma { get; set; }

        /// <summary>
        /// Setting the data point loads the parameters and geometry of its code.
        /// </summary>
        public CNVDataPointDTO dPoint
        {
            get { return _dPoint; }
            set
            {
                _dPoint = value;
                ChargeData("CNV", _dPoint.Type);
            }
        }

        public override string GEOFileName(string nwCod)
        {
            return _RutaGEO + "CNV.vdi";
        }

        /// <summary>
        /// Any failure, such as a code without a parameter row, is reported as a "BIM" exception.
        /// </summary>
        public override string CreateExport(string nwCod)
        {
            try
            {
                var export = new CNVExportDTO
                {
                    orderCode = nwCod,
                    longDescription = _dPoint.TEXTO,
                    attributes = new List<CNVAttributeDTO>
                    {
                        Attribute<CNVAttributeDTO>("heatingOutput", _dPoint.QTT_C, "W")
                    },
                    heatingData = new CNVHeatingDataDTO
                    {
                        units = new WaterUnitsDTO(),
                        thermalOutput = Text(_dPoint.QTT_C),
                        massFlow = Text(_dPoint.CW_C),
                        pressureLoss = Text(_dPoint.APW_C)
                    },
                    accessories = new List<CNVAccessoryDTO>(),
                    lineasBIM = _GEOLines,
                    cadGeometryVariables = GeoVariables<CNVVariableGeoDTO>()
                };
                export.cadGeometryVariables.Add(new CNVVariableGeoDTO { name = "LG", value = _dPoint.LG });
                if (withBIMTrimble)
                    export.componentType = "convector";
                return Serialize(export);
            }
            catch (Exception)
            {
                throw new Exception("BIM");
            }
        }
    }
}
