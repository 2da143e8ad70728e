/*
 * Creates the XML text of a BIM export for one calculated CSL selection. Setting dPoint stores the
 * row, then ChargeData reads CSLParameters.xml, picks the row whose TYP is the longest prefix of
 * the selection's Type, and loads the CSL geometry. CreateExport fills a CSLExportDTO from the
 * selection, those geometry lines and the reflected variables plus H, and serializes it. dPoint
 * must be set before CreateExport and again for each new selection, because nothing else reloads
 * the parameters or geometry.
 */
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
    /// Builds the BIM export of a CSL slim cassette from the calculated row in dPoint.
    /// </summary>
    public class CSLBimService : BimService<CSLDimensionDTO>, ICSLBimService
    {
        /// <summary>
        /// Null before the first assignment, in which case CreateExport throws "BIM".
        /// </summary>
        private CSLDataPointDTO _dPoint;

        public string idioma { get; set; }

        /// <summary>
        /// Setting the data point loads the parameters and geometry of its code.
        /// </summary>
        public CSLDataPointDTO dPoint
        {
            get { return _dPoint; }
            set
            {
                _dPoint = value;
                // Matching uses the selection's Type: with TYP rows "CSL" and "CSL1", a Type of
                // "CSL12" takes "CSL1". A null value throws here, outside CreateExport's catch.
                ChargeData("CSL", _dPoint.Type);
            }
        }

        public override string GEOFileName(string nwCod)
        {
            // The code plays no part; the file is always "SelteTra.Repository.GEO.CSL.vdi".
            return _RutaGEO + "CSL.vdi";
        }

        /// <summary>
        /// Any failure, such as a code without a parameter row, is reported as a "BIM" exception.
        /// </summary>
        public override string CreateExport(string nwCod)
        {
            try
            {
                // Capacities pass through Watts (2.5 kW gives 2500 W); every figure is formatted
                // by Text with a dot as decimal separator.
                var export = new CSLExportDTO
                {
                    orderCode = nwCod,
                    longDescription = _dPoint.TEXTO,
                    attributes = new List<CSLAttributeDTO>
                    {
                        Attribute<CSLAttributeDTO>("airFlow", _dPoint.VR, "15001"),
                        Attribute<CSLAttributeDTO>("soundLevel", _dPoint.LWA, "25002"),
                        Attribute<CSLAttributeDTO>("heatingOutput", Watts(_dPoint.QTT_C), "W"),
                        Attribute<CSLAttributeDTO>("coolingOutput", Watts(_dPoint.QTT_F), "W")
                    },
                    ventilationData = new CSLVentilationDataDTO
                    {
                        units = new AirUnitsDTO(),
                        airflow = Text(_dPoint.VR),
                        soundLevel = Text(_dPoint.LWA)
                    },
                    heatingData = new CSLHeatingDataDTO
                    {
                        units = new WaterUnitsDTO(),
                        thermalOutput = Text(Watts(_dPoint.QTT_C)),
                        massFlow = Text(_dPoint.CW_C),
                        pressureLoss = Text(_dPoint.APW_C)
                    },
                    coolingData = new CSLCoolingDataDTO
                    {
                        units = new WaterUnitsDTO(),
                        thermalOutput = Text(Watts(_dPoint.QTT_F)),
                        massFlow = Text(_dPoint.CW_F),
                        pressureLoss = Text(_dPoint.APW_F)
                    },
                    accessories = new List<CSLAccessoryDTO>(),
                    lineasBIM = _GEOLines,
                    cadGeometryVariables = GeoVariables<CSLVariableGeoDTO>()
                };
                // Appended after the reflected variables, so H comes last, taken from the
                // selection rather than the parameter row.
                export.cadGeometryVariables.Add(new CSLVariableGeoDTO { name = "H", value = _dPoint.H });
                // componentType is set only when the Trimble flag is on.
                if (withBIMTrimble)
                    export.componentType = "fanCoil";
                return Serialize(export);
            }
            catch (Exception)
            {
                // Whatever failed, the caller receives just the message "BIM".
                throw new Exception("BIM");
            }
        }
    }
}
