/*
 * Builds the BIM export of a PUSH air diffuser as UTF-8 XML. A caller sets idioma and then dPoint,
 * whose setter loads the parameter row and geometry lines for the point's code. CreateExport then
 * filters the PUSH limits by the size in the order code and turns them into calculations.
 * CreateOutComes runs a fresh PUSH calculator for each calculation's air flow and collects the
 * pressure loss and sound level it returns. dPoint must be set before CreateExport, because every
 * step reads the point, its code, its parameter row and its geometry.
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
    /// Builds the BIM export of a PUSH air diffuser from the calculated row in dPoint: its air flow,
    /// pressure loss and sound level, the PUSH calculator's curves over the model's limits, the
    /// geometry variables of its parameter row and its geometry.
    /// </summary>
    public class PUSHBimService : BimService<PUSHLimitDTO, PUSHCalculationDTO, AirUnitsDTO, PUSHDataArrayDTO, PUSHlimitsDTO, PUSHVariableGeoDTO, PUSHParameterDTO, PUSHParametersDTO>
    {
        #region Campos
        private string _idioma;
        private PUSHDataPointDTO _dPoint;
        /// <summary>
        /// The data point's Type. CreateOutComes splits it on '-' for the calculator type and
        /// passes it whole as NuevoCodigo.
        /// </summary>
        private string _newCode;
        private PUSHParameterDTO _Parameter;
        /// <summary>
        /// Replaced by a new clsPUSH on every calculation, so no input or result carries over from
        /// one air flow to the next.
        /// </summary>
        private IPUSH _PUSH;
        #endregion

        #region Propiedades
        /// <summary>
        /// Copied into each calculator run as Idioma. The dPoint setter does not read it, so it can
        /// be set in any order before CreateExport.
        /// </summary>
        public string idioma
        {
            get { return _idioma; }
            set { _idioma = value; }
        }
        /// <summary>
        /// Setting the data point loads the parameter row and the geometry of its code.
        /// </summary>
        public PUSHDataPointDTO dPoint
        {
            get { return _dPoint; }
            set
            {
                // _newCode must be set before ParameterOf and loadGEO, which both use it. Setting
                // null throws here on _dPoint.Type.
                _dPoint = value;
                // Cleared so the next CreateOutComes takes its description from this point's
                // calculator, not the previous point's.
                _longDescription = null;
                _newCode = _dPoint.Type;
                ChargeParameters(_RutaPARAMETERS + @"Difusores.PUSHParameters.xml");
                _Parameter = DataPointCurves.ParameterOf(_Parameters, _newCode);
                // GEOFileName ignores the code, so every PUSH point loads the same geometry file.
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }
        #endregion

        #region Constructor
        public PUSHBimService() : base(@"BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Difusores.PUSHLimits.xml")
        {
        }
        #endregion

        #region Métodos
        public override string GEOFileName(string nwCod)
        {
            return _RutaGEO + @"Difusores.PUSH.vdi";
        }

        /// <summary>
        /// One setting, "100", with the pressure loss and sound level that the PUSH calculator gives at
        /// each air flow for the code's execution and the row's air jet, angle and damper.
        /// </summary>
        public override PUSHDataArrayDTO CreateOutComes(IEnumerable<PUSHCalculationDTO> Calculations)
        {
            // airflowMinMax joins the lowest and highest air flow with ';', for example "200;800".
            // An empty Calculations makes Min throw, which CreateExport reports as "BIM".
            var dataArray = new PUSHDataArrayDTO
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new AirUnitsDTO(),
                airflowMinMax = $"{Calculations.Min(cal => cal.AirFlow)};{Calculations.Max(cal => cal.AirFlow)}",
                Settings = new[]
                {
                    new PUSHSettingDTO { name = "100", OutComes = new List<PUSHOutcomeDTO>() }
                }
            };
            // For a code such as "PUSH-AB-250", TIPO becomes "PUSH-AB". A code with no '-' makes
            // code[1] throw.
            var code = _newCode.Split('-');
            foreach (var item in Calculations)
            {
                _PUSH = new clsPUSH();
                _PUSH.Idioma = _idioma;
                _PUSH.TIPO = code[0] + "-" + code[1];
                _PUSH.NW = int.Parse(item.NW);
                // Aire is fixed to "Z" for every calculation, whatever the row's AirThrow.
                _PUSH.Aire = "Z";
                _PUSH.Lama = _dPoint.AirJet;
                _PUSH.Compuerta = _dPoint.AirVolumeRegulation;
                _PUSH.DV = _dPoint.AirThrowAngle;
                // VZU is the only input that changes between calculations. The fields set to 0
                // below start each run from zero.
                _PUSH.VZU = item.AirFlow;
                _PUSH.LWA = 0;
                _PUSH.APT = 0;
                _PUSH.X = 0;
                _PUSH.Vmax = 0;
                _PUSH.Atok = 0;
                _PUSH.Atoh = 0;
                _PUSH.Yh = 0;
                _PUSH.I = 0;
                _PUSH.Tv = 0;
                _PUSH.NuevoCodigo = _newCode;
                _PUSH.misModelos();
                foreach (var diffuser in _PUSH.getDifusores)
                {
                    // Only the first non-empty TEXTO is kept, because _longDescription is cleared
                    // only when dPoint is set.
                    if (string.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = diffuser.TEXTO;
                    }
                    // Each diffuser the calculator returns adds one outcome, so one air flow can
                    // yield none, one or several, all under setting "100".
                    dataArray.Settings[0].OutComes.Add(new PUSHOutcomeDTO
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
        /// The limits are those of the code's size (TYP "PUSH-160"). Any failure, such as a code without
        /// limits or parameters, is reported as a "BIM" exception.
        /// </summary>
        public override string CreateExport(string nwCod)
        {
            string output;
            try
            {
                // Limits come from the nwCod argument, the calculator type from dPoint's Type. For
                // "PUSH-AB-250" the limit TYP sought is "PUSH-250", and a code with fewer than two
                // dashes throws.
                var export = new PUSHExportDTO
                {
                    orderCode = nwCod,
                    attributes = new List<PUSHAttributeDTO>
                    {
                        new PUSHAttributeDTO { name = "airFlow", value = _dPoint.AirFlow.ToString(), unit = "15001" },
                        new PUSHAttributeDTO { name = "pressureDiff", value = _dPoint.PressureLoss.ToString(), unit = "19001" },
                        new PUSHAttributeDTO { name = "soundLevel", value = _dPoint.SoundLevel.ToString(), unit = "25002" }
                    },
                    lineasBIM = _GEOLines,
                    dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => x.Type == "PUSH-" + nwCod.Split('-')[2]))),
                    longDescription = _longDescription,
                    cadGeometryVariables = DataPointCurves.Variables(_Parameter, (name, value) => new PUSHVariableGeoDTO { name = name, value = value })
                };

                if (withBIMTrimble)
                    export.componentType = "airOutlet";

                using (var MS = new MemoryStream())
                {
                    // The writer is disposed before ToArray so its buffered text is flushed into
                    // MS. ToArray still works after MS is closed.
                    using (var sw = new StreamWriter(MS, Encoding.UTF8))
                    {
                        new XmlSerializer(typeof(PUSHExportDTO)).Serialize(sw, export);
                    }
                    output = Encoding.UTF8.GetString(MS.ToArray());
                }
            }
            catch (Exception)
            {
                // The original exception and its message are dropped, so callers see only "BIM".
                throw new Exception("BIM");
            }
            return output;
        }
        #endregion
    }
}
