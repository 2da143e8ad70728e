/*
 * Produces the XML BIM export of a COMBIDSC combined diffuser. Setting dPoint records the row's
 * code, loads its parameter row and geometry lines and clears the long description. CreateExport
 * then selects the limits for the code's slots and air direction and scales them by the row's
 * length. It passes them through the base class's CreateCalculators into CreateOutComes, which
 * runs the COMBIDSC calculator once per air flow and keeps the first description text returned.
 * The export reads that description afterwards and is serialized to a UTF-8 string.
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
using ZenlaToC.Combi;

namespace BELVOVIA.Calculators.BraleTec.Services.BIMServices.Combis
{
    /// <summary>
    /// Builds the BIM export of a COMBIDSC combined diffuser from the calculated row in dPoint: its air flow,
    /// pressure loss and sound level, the COMBIDSC calculator's curves over the model's limits, the
    /// geometry variables of its parameter row and its geometry.
    /// </summary>
    public class COMBIDSCBimService : BimService<COMBIDSCLimitDTO, COMBIDSCCalculationDTO, AirUnitsDTO, COMBIDSCDataArrayDTO, COMBIDSCLimitsDTO, COMBIDSCVariableGeoDTO, COMBIDSCParameterDTO, COMBIDSCParametersDTO>, ICOMBIDSCBimService
    {
        #region Campos
        private string _idioma;
        /// <summary>
        /// Set only through dPoint. CreateOutComes and CreateExport read it without a null check,
        /// so dPoint must be assigned before either is called.
        /// </summary>
        private COMBIDSCDataPointDTO _dPoint;
        private string _newCode;
        private COMBIDSCParameterDTO _Parameter;
        /// <summary>
        /// A new calculator replaces this one for every air flow in CreateOutComes, so after a run
        /// it holds the one for the last flow.
        /// </summary>
        private ICombiDSC _COMBIDSC;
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
        public COMBIDSCDataPointDTO dPoint
        {
            get { return _dPoint; }
            set
            {
                _dPoint = value;
                // Cleared so that CreateOutComes keeps the first description returned for this
                // data point, not one left over from the previous point.
                _longDescription = null;
                _newCode = _dPoint.Type;
                ChargeParameters(_RutaPARAMETERS + @"Combis.COMBIDSCParameters.xml");
                // Among the rows ChargeParameters has just loaded, this picks the one whose type
                // is the longest prefix of the code. It gives null when none matches, and
                // CreateExport then fails with "BIM".
                _Parameter = DataPointCurves.ParameterOf(_Parameters, _newCode);
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }
        #endregion

        #region Constructor
        public COMBIDSCBimService() : base(@"BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Combis.COMBIDSCLimits.xml")
        {
        }
        #endregion

        #region Métodos
        /// <summary>
        /// The code is not used, so every COMBIDSC code shares the same geometry file.
        /// </summary>
        public override string GEOFileName(string nwCod)
        {
            return _RutaGEO + @"Combis.COMBIDSC.vdi";
        }

        /// <summary>
        /// One setting, "100", with the pressure loss and sound level that the COMBIDSC calculator
        /// gives at each air flow, supply or extract as the row's air, with the row's length,
        /// blades, temperature and outlet position.
        /// </summary>
        public override COMBIDSCDataArrayDTO CreateOutComes(IEnumerable<COMBIDSCCalculationDTO> Calculations)
        {
            var dataArray = new COMBIDSCDataArrayDTO
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new AirUnitsDTO(),
                airflowMinMax = $"{Calculations.Min(cal => cal.AirFlow)};{Calculations.Max(cal => cal.AirFlow)}",
                Settings = new[]
                {
                    new COMBIDSCSettingDTO { name = "100", OutComes = new List<COMBIDSCOutcomeDTO>() }
                }
            };
            // "intake" maps to "Z", and every other value, null included, maps to "A". This letter
            // decides which of the supply or extract inputs and results are used below.
            var aire = _dPoint.AirThrow == "intake" ? "Z" : "A";
            foreach (var item in Calculations)
            {
                // A fresh calculator for each air flow keeps the inputs and results of the
                // previous flow out of this one.
                _COMBIDSC = new clsCOMBIDSC();
                _COMBIDSC.Idioma = _idioma;
                _COMBIDSC.TIPO = item.Model;
                _COMBIDSC.Aire = aire;
                // The slot count is the second dash-separated part of the code, so a code starting
                // "COMBIDSC-2-" gives "2". A code without a dash throws here.
                _COMBIDSC.Ranuras = _newCode.Split('-')[1];
                _COMBIDSC.Largo = _dPoint.L;
                _COMBIDSC.PosicionLamas = _dPoint.Blade;
                _COMBIDSC.Temperatura = _dPoint.Temperature;
                _COMBIDSC.SAKBoca = _dPoint.SlotPosition;
                // Only the flow in the row's own direction is passed; the other flow stays zero.
                _COMBIDSC.VZU = aire == "Z" ? item.AirFlow : 0;
                _COMBIDSC.VAB = aire == "A" ? item.AirFlow : 0;
                // The result fields start at zero; misModelos then computes the rows read below.
                _COMBIDSC.LWA = 0;
                _COMBIDSC.APTzu = 0;
                _COMBIDSC.APTab = 0;
                _COMBIDSC.X = 0;
                _COMBIDSC.Y = 0;
                _COMBIDSC.Vmax = 0;
                _COMBIDSC.Atk = 0;
                _COMBIDSC.Xkr = 0;
                _COMBIDSC.Ath = 0;
                _COMBIDSC.I = 0;
                _COMBIDSC.Tv = 0;
                _COMBIDSC.NuevoCodigo = _newCode;
                _COMBIDSC.misModelos();
                // Each result row becomes one outcome at this air flow. A calculator that returns
                // several rows gives several outcomes sharing the same flow, and one that returns
                // none leaves the flow out.
                foreach (var calc in _COMBIDSC.getCOMBIDSC)
                {
                    if (string.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = calc.TEXTO;
                    }
                    // Supply reports APTzu and extract reports APTab, matching the flow that was
                    // set.
                    dataArray.Settings[0].OutComes.Add(new COMBIDSCOutcomeDTO
                    {
                        Type = item.Type,
                        AirFlow = item.AirFlow,
                        PressureLoss = aire == "Z" ? calc.APTzu : calc.APTab,
                        SoundLevel = calc.LWA
                    });
                }
            }
            return dataArray;
        }

        /// <summary>
        /// The limits are those of the code's slots (TYP "COMBIDSC-2") and the row's air, per metre
        /// of slot: the row's length scales them. Any failure, such as a code without limits or
        /// parameters, is reported as a "BIM" exception.
        /// </summary>
        public override string CreateExport(string nwCod)
        {
            string output;
            try
            {
                // Members are assigned in order, so dataArray runs CreateOutComes and fills
                // _longDescription before longDescription reads it; moving longDescription above
                // dataArray would export null. Limit bounds are per metre of slot: a Min of "50"
                // with L 1200 gives round(50·1200/1000) = 60. Math.Round takes halves to the even
                // number, so 62.5 becomes 62. Substring throws for codes shorter than ten
                // characters.
                var export = new COMBIDSCExportDTO
                {
                    orderCode = nwCod,
                    attributes = new List<COMBIDSCAttributeDTO>
                    {
                        new COMBIDSCAttributeDTO { name = "airFlow", value = _dPoint.AirFlow.ToString(), unit = "15001" },
                        new COMBIDSCAttributeDTO { name = "pressureDiff", value = _dPoint.PressureLoss.ToString(), unit = "19001" },
                        new COMBIDSCAttributeDTO { name = "soundLevel", value = _dPoint.SoundLevel.ToString(), unit = "25002" }
                    },
                    lineasBIM = _GEOLines,
                    dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => x.Type == nwCod.Substring(0, 10) && x.AIRTHROW == (_dPoint.AirThrow == "intake" ? "Z" : "A")).Select(x => new COMBIDSCLimitDTO
                    {
                        Type = x.Type,
                        Min = Math.Round(double.Parse(x.Min) * _dPoint.L / 1000).ToString(),
                        Max = Math.Round(double.Parse(x.Max) * _dPoint.L / 1000).ToString()
                    }))),
                    longDescription = _longDescription,
                    cadGeometryVariables = DataPointCurves.Variables(_Parameter, (name, value) => new COMBIDSCVariableGeoDTO { name = name, value = value })
                };

                // componentType is set only for Trimble output; otherwise it keeps its default.
                if (withBIMTrimble)
                    export.componentType = "airOutlet";

                using (var MS = new MemoryStream())
                {
                    // Disposing the writer flushes its buffered text into the stream before
                    // ToArray reads it. A MemoryStream still returns its bytes after it is closed.
                    using (var sw = new StreamWriter(MS, Encoding.UTF8))
                    {
                        new XmlSerializer(typeof(COMBIDSCExportDTO)).Serialize(sw, export);
                    }
                    output = Encoding.UTF8.GetString(MS.ToArray());
                }
            }
            catch (Exception)
            {
                // The inner exception is not kept, so callers see only the message "BIM",
                // whichever step failed.
                throw new Exception("BIM");
            }
            return output;
        }
        #endregion
    }
}
