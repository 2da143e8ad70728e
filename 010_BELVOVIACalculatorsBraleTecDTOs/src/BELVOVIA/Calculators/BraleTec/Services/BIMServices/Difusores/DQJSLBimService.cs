/*
 * Turns the calculated data point of a DQJSL diffuser into the XML string of its BIM export.
 * Callers set idioma and then dPoint, which resets the description and loads the parameter row and
 * geometry lines that CreateExport reads. CreateExport picks the limits for the code, turns them
 * into calculation rows through CreateCalculators, and passes them to CreateOutComes.
 * CreateOutComes runs one clsDQJSL per row, collects its outcomes and keeps the first non-empty
 * TEXTO as _longDescription. The filled export object is then serialized to UTF-8 XML.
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
    /// Builds the BIM export of a DQJSL air diffuser from the calculated row in dPoint: its air flow,
    /// pressure loss and sound level, the DQJSL calculator's curves over the model's limits, the
    /// geometry variables of its parameter row and its geometry.
    /// </summary>
    public class DQJSLBimService : BimService<DQJSLLimitDTO, DQJSLCalculationDTO, AirUnitsDTO, DQJSLDataArrayDTO, DQJSLlimitsDTO, DQJSLVariableGeoDTO, DQJSLParameterDTO, DQJSLParametersDTO>
    {
        #region Campos
        /// <summary>
        /// Passed as Idioma to every calculator instance; it is not read anywhere else.
        /// </summary>
        private string _idioma;
        private DQJSLDataPointDTO _dPoint;
        /// <summary>
        /// Copy of dPoint.Type, used for the parameter lookup, the geometry file and each
        /// calculator's NuevoCodigo.
        /// </summary>
        private string _newCode;
        private DQJSLParameterDTO _Parameter;
        /// <summary>
        /// Replaced on every calculation row, so after CreateOutComes it holds only the last row's
        /// calculator.
        /// </summary>
        private IDQJSL _DQJSL;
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
        public DQJSLDataPointDTO dPoint
        {
            get { return _dPoint; }
            set
            {
                _dPoint = value;
                // Cleared so the description comes from this point's first diffuser text rather
                // than the previous point's.
                _longDescription = null;
                _newCode = _dPoint.Type;
                // The parameters file is reloaded on every assignment, not once per service.
                ChargeParameters(_RutaPARAMETERS + @"Difusores.DQJSLParameters.xml");
                _Parameter = DataPointCurves.ParameterOf(_Parameters, _newCode);
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }
        #endregion

        #region Constructor
        public DQJSLBimService() : base(@"BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Difusores.DQJSLLimits.xml")
        {
        }
        #endregion

        #region Métodos
        /// <summary>
        /// nwCod is ignored, so every code shares one geometry file.
        /// </summary>
        public override string GEOFileName(string nwCod)
        {
            return _RutaGEO + @"Difusores.DQJSL.vdi";
        }

        /// <summary>
        /// One setting, "100", with the pressure loss and sound level that the DQJSL calculator gives
        /// at each air flow, with the row's damper and air stream.
        /// </summary>
        public override DQJSLDataArrayDTO CreateOutComes(IEnumerable<DQJSLCalculationDTO> Calculations)
        {
            var dataArray = new DQJSLDataArrayDTO
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new AirUnitsDTO(),
                airflowMinMax = $"{Calculations.Min(cal => cal.AirFlow)};{Calculations.Max(cal => cal.AirFlow)}",
                Settings = new[]
                {
                    new DQJSLSettingDTO { name = "100", OutComes = new List<DQJSLOutcomeDTO>() }
                }
            };
            foreach (var item in Calculations)
            {
                _DQJSL = new clsDQJSL();
                _DQJSL.Idioma = _idioma;
                _DQJSL.TIPO = item.Model;
                // int.Parse throws FormatException if NW is not an integer.
                _DQJSL.NW = int.Parse(item.NW);
                _DQJSL.NWx = 0;
                _DQJSL.Compuerta = _dPoint.OpenDamper;
                _DQJSL.Aire = item.Air;
                _DQJSL.Vena = _dPoint.AirJet;
                _DQJSL.VZU = item.AirFlow;
                _DQJSL.LWA = 0;
                _DQJSL.APT = 0;
                _DQJSL.X = 0;
                _DQJSL.Vmax = 0;
                _DQJSL.Atoh = 0;
                _DQJSL.Atok = 0;
                _DQJSL.Xkr = 0;
                _DQJSL.Yh = 0;
                _DQJSL.I = 0;
                _DQJSL.Tv = 0;
                _DQJSL.NuevoCodigo = _newCode;
                // getDifusores is read only after misModelos has run with every input set above.
                _DQJSL.misModelos();
                // Each diffuser returned adds its own outcome, so one flow can give several
                // outcomes with the same AirFlow.
                foreach (var diffuser in _DQJSL.getDifusores)
                {
                    if (string.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = diffuser.TEXTO;
                    }
                    // Every outcome goes into the single setting at index 0.
                    dataArray.Settings[0].OutComes.Add(new DQJSLOutcomeDTO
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
                // Object initializers run in textual order. dataArray is assigned before
                // longDescription, so CreateOutComes has already filled _longDescription when it
                // is read.
                var export = new DQJSLExportDTO
                {
                    orderCode = nwCod,
                    attributes = new List<DQJSLAttributeDTO>
                    {
                        new DQJSLAttributeDTO { name = "airFlow", value = _dPoint.AirFlow.ToString(), unit = "15001" },
                        new DQJSLAttributeDTO { name = "pressureDiff", value = _dPoint.PressureLoss.ToString(), unit = "19001" },
                        new DQJSLAttributeDTO { name = "soundLevel", value = _dPoint.SoundLevel.ToString(), unit = "25002" }
                    },
                    lineasBIM = _GEOLines,
                    dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => nwCod.StartsWith(x.Type)))),
                    longDescription = _longDescription,
                    cadGeometryVariables = DataPointCurves.Variables(_Parameter, (name, value) => new DQJSLVariableGeoDTO { name = name, value = value })
                };

                // When withBIMTrimble is false, componentType keeps its default value.
                if (withBIMTrimble)
                    export.componentType = "airOutlet";

                using (var MS = new MemoryStream())
                {
                    using (var sw = new StreamWriter(MS, Encoding.UTF8))
                    {
                        new XmlSerializer(typeof(DQJSLExportDTO)).Serialize(sw, export);
                    }
                    output = Encoding.UTF8.GetString(MS.ToArray());
                }
            }
            catch (Exception)
            {
                // The original exception is dropped, so callers see only the message "BIM".
                throw new Exception("BIM");
            }
            return output;
        }
        #endregion
    }
}
