/*
 * Produces the XML text of a BIM export for one calculated D601 selection. Setting dPoint keeps
 * the row and calls ChargeData, which reads D601Parameters.xml, selects the row whose TYP is the
 * longest prefix of the selection's Type, and loads the D601 geometry. CreateExport fills a
 * D601ExportDTO with the selection's figures, the geometry lines, the reflected variables and LG,
 * and serializes it. dPoint must be set first, and set again for every new selection.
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
    /// Builds the BIM export of a D601 induction unit from the calculated row in dPoint.
    /// </summary>
    public class D601BimService : BimService<D601DimensionDTO>, ID601BimService
    {
        /// <summary>
        /// Null until assigned; CreateExport then ends in "BIM".
        /// </summary>
        private D601DataPointDTO _dPoint;

        public string idioma { get; set; }

        /// <summary>
        /// Setting the data point loads the parameters and geometry of its code.
        /// </summary>
        public D601DataPointDTO dPoint
        {
            get { return _dPoint; }
            set
            {
                _dPoint = value;
                // The parameter row is found from the selection's Type, with the longest matching
                // TYP prefix winning. A null value throws here, outside the catch in CreateExport.
                ChargeData("D601", _dPoint.Type);
            }
        }

        public override string GEOFileName(string nwCod)
        {
            // Same geometry for all D601 codes: "SelteTra.Repository.GEO.D601.vdi".
            return _RutaGEO + "D601.vdi";
        }

        /// <summary>
        /// Any failure, such as a code without a parameter row, is reported as a "BIM" exception.
        /// </summary>
        public override string CreateExport(string nwCod)
        {
            try
            {
                // Unlike the AQS, CNVA, CSL, CTT and NBS exporters, this one writes QTT_C and
                // QTT_F as they stand, without Watts, while still labelling them "W". Text uses
                // invariant culture.
                var export = new D601ExportDTO
                {
                    orderCode = nwCod,
                    longDescription = _dPoint.TEXTO,
                    attributes = new List<D601AttributeDTO>
                    {
                        Attribute<D601AttributeDTO>("airFlow", _dPoint.VR, "15001"),
                        Attribute<D601AttributeDTO>("soundLevel", _dPoint.LWA, "25002"),
                        Attribute<D601AttributeDTO>("heatingOutput", _dPoint.QTT_C, "W"),
                        Attribute<D601AttributeDTO>("coolingOutput", _dPoint.QTT_F, "W")
                    },
                    ventilationData = new D601VentilationDataDTO
                    {
                        units = new AirUnitsDTO(),
                        airflow = Text(_dPoint.VR),
                        soundLevel = Text(_dPoint.LWA)
                    },
                    heatingData = new D601HeatingDataDTO
                    {
                        units = new WaterUnitsDTO(),
                        thermalOutput = Text(_dPoint.QTT_C),
                        massFlow = Text(_dPoint.CW_C),
                        pressureLoss = Text(_dPoint.APW_C)
                    },
                    coolingData = new D601CoolingDataDTO
                    {
                        units = new WaterUnitsDTO(),
                        thermalOutput = Text(_dPoint.QTT_F),
                        massFlow = Text(_dPoint.CW_F),
                        pressureLoss = Text(_dPoint.APW_F)
                    },
                    accessories = new List<D601AccessoryDTO>(),
                    lineasBIM = _GEOLines,
                    cadGeometryVariables = GeoVariables<D601VariableGeoDTO>()
                };
                // Converted with ToString and appended after the reflected variables, so LG comes
                // last.
                export.cadGeometryVariables.Add(new D601VariableGeoDTO { name = "LG", value = _dPoint.LG.ToString() });
                // Without the flag, componentType is not assigned here.
                if (withBIMTrimble)
                    export.componentType = "inductionUnit";
                return Serialize(export);
            }
            catch (Exception)
            {
                // Only "BIM" is reported; the original exception is discarded.
                throw new Exception("BIM");
            }
        }
    }
}
