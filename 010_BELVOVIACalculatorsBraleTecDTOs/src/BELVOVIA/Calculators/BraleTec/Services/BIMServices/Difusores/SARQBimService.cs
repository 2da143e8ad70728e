/*
 * Turns one calculated SARQ diffuser row into an XML BIM document. The caller sets idioma and then
 * dPoint, whose setter loads the parameter row and the geometry lines for the row's code.
 * CreateExport then picks limits by code prefix and passes them to CreateCalculators. It runs
 * CreateOutComes, which asks a new SARQP calculator for pressure loss and sound level at each air
 * flow. The first description text that the calculators return is kept in the shared
 * _longDescription and written into the export with the row's own values.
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
    /// Builds the BIM export of a SARQ air diffuser from the calculated row in dPoint: its air flow,
    /// pressure loss and sound level, the SARQP calculator's curves over the model's limits, and its
    /// geometry.
    /// </summary>
    public class SARQBimService : BimService<SARQPLimitDTO, SARQCalculationDTO, AirUnitsDTO, SARQPDataArrayDTO, SARQPlimitsDTO, VariableGeoDTO, SARQParameterDTO, SARQParametersDTO>
    {
        #region Campos
        /// <summary>
        /// Language handed to each calculator; it is read when the export is built, not when dPoint
        /// is set.
        /// </summary>
        private string _idioma;
        private SARQDataPointDTO _dPoint;
        /// <summary>
        /// The row's Type, used for the parameter lookup, the geometry file and each calculator's
        /// NuevoCodigo.
        /// </summary>
        private string _newCode;
        private SARQParameterDTO _Parameter;
        /// <summary>
        /// Replaced by a new calculator for every air flow; after an export it holds the one used
        /// for the last flow.
        /// </summary>
        private ISARQP _SARQ;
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
        public SARQDataPointDTO dPoint
        {
            get { return _dPoint; }
            set
            {
                _dPoint = value;
                // Cleared so that the next CreateOutComes takes this row's first description
                // instead of keeping the previous row's text.
                _longDescription = null;
                _newCode = _dPoint.Type;
                // Runs on every assignment and comes before ParameterOf, which reads _Parameters.
                ChargeParameters(_RutaPARAMETERS + @"Difusores.SARQParameters.xml");
                _Parameter = DataPointCurves.ParameterOf(_Parameters, _newCode);
                // Geometry is loaded once per row here, so every CreateExport for the same row
                // reuses these lines.
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }
        #endregion

        #region Constructor
        public SARQBimService() : base(@"BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Difusores.SARQPLimits.xml")
        {
        }
        #endregion

        #region Métodos
        /// <summary>
        /// Every SARQ code maps to the same geometry file; nwCod does not enter the path.
        /// </summary>
        public override string GEOFileName(string nwCod)
        {
            return _RutaGEO + @"Difusores.SARQ.vdi";
        }

        /// <summary>
        /// One setting, "100", with the pressure loss and sound level that the SARQP calculator
        /// gives at each air flow, for one diffuser of the row's size.
        /// </summary>
        public override SARQPDataArrayDTO CreateOutComes(IEnumerable<SARQCalculationDTO> Calculations)
        {
            // airflowMinMax joins the lowest and highest flow with a semicolon: flows 80, 150 and
            // 300 give "80;300".
            var dataArray = new SARQPDataArrayDTO
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new AirUnitsDTO(),
                airflowMinMax = $"{Calculations.Min(cal => cal.AirFlow)};{Calculations.Max(cal => cal.AirFlow)}",
                Settings = new[]
                {
                    new SARQPSettingDTO { name = "100", OutComes = new List<SARQPOutcomeDTO>() }
                }
            };
            foreach (var item in Calculations)
            {
                // A new calculator per flow, so nothing from the previous flow's run is reused.
                _SARQ = new clsSARQP();
                _SARQ.Idioma = _idioma;
                _SARQ.TIPO = item.Model;
                _SARQ.NW = _dPoint.NW;
                // Air and slot are fixed and the outputs are zeroed; of the inputs, only TIPO and
                // VZU change from one flow to the next.
                _SARQ.Aire = "Z";
                _SARQ.Ranura = 0;
                _SARQ.VZU = item.AirFlow;
                _SARQ.LWA = 0;
                _SARQ.APT = 0;
                _SARQ.X = 0;
                _SARQ.Y = 0;
                _SARQ.Vmax = 0;
                _SARQ.I = 0;
                _SARQ.Tv = 0;
                _SARQ.NuevoCodigo = _newCode;
                // misModelos runs only after all inputs are set; its results are read from
                // getDifusores.
                _SARQ.misModelos();
                // Each diffuser it returns becomes one outcome at this flow, so one flow can add
                // several outcomes or none.
                foreach (var diffuser in _SARQ.getDifusores)
                {
                    // Only the first non-empty TEXTO of the whole export is kept; later flows
                    // leave it as it is.
                    if (string.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = diffuser.TEXTO;
                    }
                    dataArray.Settings[0].OutComes.Add(new SARQPOutcomeDTO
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
                // Initializers run in order, so CreateOutComes fills _longDescription before
                // longDescription reads it. A limit of Type "AB" matches the code "ABC1" but not
                // "XAB".
                var export = new SARQExportDTO
                {
                    orderCode = nwCod,
                    attributes = new List<SARQPAttributeDTO>
                    {
                        new SARQPAttributeDTO { name = "airFlow", value = _dPoint.AirFlow.ToString(), unit = "15001" },
                        new SARQPAttributeDTO { name = "pressureDiff", value = _dPoint.PressureLoss.ToString(), unit = "19001" },
                        new SARQPAttributeDTO { name = "soundLevel", value = _dPoint.SoundLevel.ToString(), unit = "25002" }
                    },
                    lineasBIM = _GEOLines,
                    dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => nwCod.StartsWith(x.Type)))),
                    longDescription = _longDescription
                };

                // componentType is set only for Trimble exports; otherwise it keeps the DTO's
                // default.
                if (withBIMTrimble)
                    export.componentType = "airOutlet";

                using (var MS = new MemoryStream())
                {
                    // Closing the writer flushes it into MS; ToArray still works on the closed
                    // stream.
                    using (var sw = new StreamWriter(MS, Encoding.UTF8))
                    {
                        new XmlSerializer(typeof(SARQExportDTO)).Serialize(sw, export);
                    }
                    // Encoding.UTF8 makes the writer emit a byte order mark, and GetString keeps
                    // it, so the string starts with U+FEFF.
                    output = Encoding.UTF8.GetString(MS.ToArray());
                }
            }
            catch (Exception)
            {
                // The original exception and its stack trace are dropped; callers see only the
                // message "BIM".
                throw new Exception("BIM");
            }
            return output;
        }
        #endregion
    }
}
