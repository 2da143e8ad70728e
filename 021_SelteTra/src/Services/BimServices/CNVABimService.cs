/*
 * Produces the XML text of a BIM export for one calculated CNVA selection. Assigning dPoint keeps
 * the row and runs ChargeData against CNVAParameters.xml and the CNVA geometry. CreateExport maps
 * the selection's airflow, sound level, heating and cooling figures into a CNVAExportDTO, adds the
 * geometry lines, the reflected parameter variables and LG, then serializes the result. dPoint has
 * to be assigned first, and reassigned for each new selection, since only its setter reloads the
 * parameters and geometry.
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
    /// Builds the BIM export of a CNVA active floor convector from the calculated row in dPoint.
    /// </summary>
    public class CNVABimService : BimService<CNVADimensionDTO>, ICNVABimService
    {
        /// <summary>
        /// Holds the selection that CreateExport reads; while it is null, CreateExport ends in
        /// "BIM".
        /// </summary>
        private CNVADataPointDTO _dPoint;

        public string idioma { get; set; }

        /// <summary>
        /// Setting the data point loads the parameters and geometry of its code.
        /// </summary>
        public CNVADataPointDTO dPoint
        {
            get { return _dPoint; }
            set
            {
                _dPoint = value;
                // The longest TYP prefix of _dPoint.Type wins, and no match leaves the parameter
                // row null. Assigning null throws here rather than as "BIM".
                ChargeData("CNVA", _dPoint.Type);
            }
        }

        public override string GEOFileName(string nwCod)
        {
            // Every CNVA code shares "SelteTra.Repository.GEO.CNVA.vdi".
            return _RutaGEO + "CNVA.vdi";
        }

        /// <summary>
        /// Any failure, such as a code without a parameter row, is reported as a "BIM" exception.
        /// </summary>
        public override string CreateExport(string nwCod)
        {
            try
            {
                // Watts turns the kW capacities into W (1.5 gives 1500). Text writes each number
                // in invariant culture, so 0.75 stays "0.75" rather than "0,75".
                var export = new CNVAExportDTO
                {
                    orderCode = nwCod,
                    longDescription = _dPoint.TEXTO,
                    attributes = new List<CNVAAttributeDTO>
                    {
                        Attribute<CNVAAttributeDTO>("airFlow", _dPoint.VR, "15001"),
                        Attribute<CNVAAttributeDTO>("soundLevel", _dPoint.LWA, "25002"),
                        Attribute<CNVAAttributeDTO>("heatingOutput", Watts(_dPoint.QTT_C), "W"),
                        Attribute<CNVAAttributeDTO>("coolingOutput", Watts(_dPoint.QTT_F), "W")
                    },
                    ventilationData = new CNVAVentilationDataDTO
                    {
                        units = new AirUnitsDTO(),
                        airflow = Text(_dPoint.VR),
                        soundLevel = Text(_dPoint.LWA)
                    },
                    heatingData = new CNVAHeatingDataDTO
                    {
                        units = new WaterUnitsDTO(),
                        thermalOutput = Text(Watts(_dPoint.QTT_C)),
                        massFlow = Text(_dPoint.CW_C),
                        pressureLoss = Text(_dPoint.APW_C)
                    },
                    coolingData = new CNVACoolingDataDTO
                    {
                        units = new WaterUnitsDTO(),
                        thermalOutput = Text(Watts(_dPoint.QTT_F)),
                        massFlow = Text(_dPoint.CW_F),
                        pressureLoss = Text(_dPoint.APW_F)
                    },
                    accessories = new List<CNVAAccessoryDTO>(),
                    lineasBIM = _GEOLines,
                    cadGeometryVariables = GeoVariables<CNVAVariableGeoDTO>()
                };
                // Added after the reflected variables, so LG is the last entry. Its value comes
                // from the selection, not from the parameter row.
                export.cadGeometryVariables.Add(new CNVAVariableGeoDTO { name = "LG", value = _dPoint.LG });
                // When the flag is off, componentType is not assigned here.
                if (withBIMTrimble)
                    export.componentType = "convector";
                return Serialize(export);
            }
            catch (Exception)
            {
                // The caller sees only the message "BIM"; the original exception is not carried
                // on.
                throw new Exception("BIM");
            }
        }
    }
}
