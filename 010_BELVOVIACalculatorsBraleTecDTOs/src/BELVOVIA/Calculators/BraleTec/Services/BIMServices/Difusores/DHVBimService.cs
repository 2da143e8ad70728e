/*
 * Turns a DHV data point into a serialized BIM export. Setting dPoint loads the parameter row and
 * geometry lines for its code. CreateExport then takes every limit whose TYP begins the code and
 * passes them through CreateCalculators to CreateOutComes, which runs one DHV calculator per
 * calculation, then serializes the export as a UTF-8 XML string. dPoint has to be set first.
 * _longDescription, cleared in that setter, is filled during CreateOutComes before the export
 * reads it.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.AttributesDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.ExportsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.OutcomesDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.SettingsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs;
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using System.Xml.Serialization;
using ZenlaTo.Difusores;

namespace BELVOVIA.Calculators.BraleTec.Services.BIMServices.Difusores
{
    /// <summary>
    /// Builds the BIM export of a DHV air diffuser from the calculated row in dPoint: its air flow,
    /// pressure loss and sound level, the DHV calculator's curves over the model's limits, the
    /// geometry variables of its parameter row and its geometry.
    /// </summary>
    public class DHVBimService : BimService<DHVLimitDTO, DHVCalculationDTO, AirUnitsDTO, DHVDataArrayDTO, DHVlimitsDTO, DHVVariableGeoDTO, DHVParameterDTO, DHVParametersDTO>, IDHVBimService
    {
        #region Campos
        /// <summary>
        /// Passed as Idioma to each calculator created in CreateOutComes.
        /// </summary>
        private string _idioma;
        private DHVDataPointDTO _dPoint;
        private string _newCode;
        private DHVParameterDTO _Parameter;
        /// <summary>
        /// Keeps only the calculator of the last calculation handled.
        /// </summary>
        private IDHV _DHV;
        #endregion

        #region Propiedades
        public string idioma
        {
            get { return _idioma; }
            set { _idioma = value; }
        }
        /// <summary>
        /// Setting the data point loads the parameter row and the geometry of its code.
        /// </summary>
        public DHVDataPointDTO dPoint
        {
            get { return _dPoint; }
            set
            {
                _dPoint = value;
                // Reset so a text from an earlier data point is not reused.
                _longDescription = null;
                _newCode = _dPoint.Type;
                // The parameter file is charged again on every set, then ParameterOf takes the row
                // for this code.
                ChargeParameters(_RutaPARAMETERS + @"Difusores.DHVParameters.xml");
                _Parameter = DataPointCurves.ParameterOf(_Parameters, _newCode);
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }
        #endregion

        #region Constructor
        public DHVBimService() : base(@"BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Difusores.DHVLimits.xml")
        {
        }
        #endregion

        #region Métodos
        /// <summary>
        /// nwCod is ignored; all DHV codes share one geometry file.
        /// </summary>
        public override string GEOFileName(string nwCod)
        {
            return _RutaGEO + @"Difusores.DHV.vdi";
        }

        /// <summary>
        /// One setting, "100", with the pressure loss and sound level that the DHV calculator gives
        /// at each air flow, with the row's damper and plenum (SAK).
        /// </summary>
        public override DHVDataArrayDTO CreateOutComes(IEnumerable<DHVCalculationDTO> Calculations)
        {
            // airflowMinMax joins the smallest and largest flow with ";", in the current culture:
            // flows 100 and 300 give "100;300". Calculations is enumerated by Min, by Max and
            // again by the loop.
            var dataArray = new DHVDataArrayDTO
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new AirUnitsDTO(),
                airflowMinMax = $"{Calculations.Min(cal => cal.AirFlow)};{Calculations.Max(cal => cal.AirFlow)}",
                Settings = new[]
                {
                    new DHVSettingDTO { name = "100", OutComes = new List<DHVOutcomeDTO>() }
                }
            };
            foreach (var item in Calculations)
            {
                // Each calculation gets its own calculator, so no instance state carries between
                // air flows.
                _DHV = new clsDHV();
                _DHV.Idioma = _idioma;
                // TIPO is the text before the first '-' of the calculation's type, or the whole
                // type if it has no '-'.
                _DHV.TIPO = item.Type.Split('-')[0];
                // item.NW must parse as an integer; otherwise FormatException propagates, and in
                // CreateExport it becomes the "BIM" exception.
                _DHV.NW = int.Parse(item.NW);
                // Damper and SAK come from the data point, so they are the same for every air
                // flow, while air and size come from each calculation.
                _DHV.Compuerta = _dPoint.OpenDamper;
                _DHV.Aire = item.Air;
                _DHV.Sak = _dPoint.SAK;
                _DHV.NWx = 0;
                _DHV.VZU = item.AirFlow;
                // Outputs start at zero; misModelos runs afterwards and the loop reads APT and LWA
                // from getDifusores.
                _DHV.LWA = 0;
                _DHV.APT = 0;
                _DHV.X = 0;
                _DHV.Vmax = 0;
                _DHV.Atoh = 0;
                _DHV.Atok = 0;
                _DHV.Xkr = 0;
                _DHV.Yh = 0;
                _DHV.I = 0;
                _DHV.Tv = 0;
                _DHV.NuevoCodigo = _newCode;
                _DHV.misModelos();
                // One outcome per diffuser returned, all under the single "100" setting; a flow
                // with no diffusers adds nothing.
                foreach (var diffuser in _DHV.getDifusores)
                {
                    // Only the first non-empty text is kept.
                    if (string.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = diffuser.TEXTO;
                    }
                    dataArray.Settings[0].OutComes.Add(new DHVOutcomeDTO
                    {
                        Type = item.Type,
                        AirFlow = item.AirFlow,
                        PressureLoss = diffuser.APT,
                        SoundLevel = diffuser.LWA
                    });
                }
            }
            return dataArray;
        }

        /// <summary>
        /// The limits are those whose TYP starts the code. Any failure, such as a code without
        /// limits or parameters, is reported as a "BIM" exception.
        /// </summary>
        public override string CreateExport(string nwCod)
        {
            string output;
            try
            {
                // StartsWith(string) compares with the current culture, and every limit whose TYP
                // begins the code is kept, so several can match. Initializer members run in order,
                // so _longDescription is filled by CreateOutComes before longDescription is read.
                var export = new DHVExportDTO
                {
                    orderCode = nwCod,
                    attributes = new List<DHVAttributeDTO>
                    {
                        new DHVAttributeDTO { name = "airFlow", value = _dPoint.AirFlow.ToString(), unit = "15001" },
                        new DHVAttributeDTO { name = "pressureDiff", value = _dPoint.PressureLoss.ToString(), unit = "19001" },
                        new DHVAttributeDTO { name = "soundLevel", value = _dPoint.SoundLevel.ToString(), unit = "25002" }
                    },
                    lineasBIM = _GEOLines,
                    dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => nwCod.StartsWith(x.Type)))),
                    longDescription = _longDescription,
                    cadGeometryVariables = DataPointCurves.Variables(_Parameter, (name, value) => new DHVVariableGeoDTO { name = name, value = value })
                };

                // componentType is set only with the flag; otherwise it keeps its default.
                if (withBIMTrimble)
                    export.componentType = "airOutlet";

                using (var MS = new MemoryStream())
                {
                    // The writer's disposal flushes into MS before ToArray. Encoding.UTF8 emits a
                    // byte order mark, so the string begins with U+FEFF.
                    using (var sw = new StreamWriter(MS, Encoding.UTF8))
                    {
                        new XmlSerializer(typeof(DHVExportDTO)).Serialize(sw, export);
                    }
                    output = Encoding.UTF8.GetString(MS.ToArray());
                }
            }
            catch (Exception)
            {
                // Only the message "BIM" reaches callers; the caught exception is dropped.
                throw new Exception("BIM");
            }
            return output;
        }
        #endregion
    }
}
