/*
 * Turns one calculated DQF diffuser into an XML BIM export string. The caller sets idioma and then
 * dPoint. The dPoint setter reloads the parameter file, picks the parameter row for the point's
 * Type and loads the geometry lines, so CreateExport must come after it. CreateExport keeps the
 * limit rows whose TYP starts the given code, lets the base class turn them into calculation rows,
 * and passes these to CreateOutComes. CreateOutComes runs a fresh DQF calculator on each row,
 * collects its pressure loss and sound level, and keeps the first non-empty calculator text as the
 * long description, before the export is serialized to UTF-8.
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
    /// Builds the BIM export of a DQF air diffuser from the calculated row in dPoint: its air flow,
    /// pressure loss and sound level, the DQF calculator's curves over the model's limits, the
    /// geometry variables of its parameter row and its geometry.
    /// </summary>
    public class DQFBimService : BimService<DQFLimitDTO, DQFCalculationDTO, AirUnitsDTO, DQFDataArrayDTO, DQFlimitsDTO, DQFVariableGeoDTO, DQFParameterDTO, DQFParametersDTO>, IDQFBimService
    {
        #region Campos
        /// <summary>
        /// Language handed to every calculator in CreateOutComes, so set it before CreateExport.
        /// </summary>
        private string _idioma;
        /// <summary>
        /// Null until dPoint is set; CreateExport and CreateOutComes read it without any check.
        /// </summary>
        private DQFDataPointDTO _dPoint;
        /// <summary>
        /// The data point's Type, used for the parameter row, the geometry file and each
        /// calculator's NuevoCodigo.
        /// </summary>
        private string _newCode;
        private DQFParameterDTO _Parameter;
        /// <summary>
        /// Replaced by a new calculator for every calculation row, so no result of one row carries
        /// into the next.
        /// </summary>
        private IDQF _DQF;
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
        public DQFDataPointDTO dPoint
        {
            get { return _dPoint; }
            set
            {
                // Order matters: _newCode must hold the new Type before the parameter row and
                // geometry are looked up. _longDescription is cleared so the next export takes its
                // text from its own calculator run. A null value throws at the Type read, after
                // _dPoint and _longDescription have already changed.
                _dPoint = value;
                _longDescription = null;
                _newCode = _dPoint.Type;
                // Runs on every assignment of dPoint, before ParameterOf reads _Parameters.
                ChargeParameters(_RutaPARAMETERS + @"Difusores.DQFParameters.xml");
                _Parameter = DataPointCurves.ParameterOf(_Parameters, _newCode);
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }
        #endregion

        #region Constructor
        public DQFBimService() : base(@"BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Difusores.DQFLimits.xml")
        {
        }
        #endregion

        #region Métodos
        /// <summary>
        /// The code is ignored: every DQF code maps to the single Difusores.DQF.vdi file under
        /// _RutaGEO.
        /// </summary>
        public override string GEOFileName(string nwCod)
        {
            return _RutaGEO + @"Difusores.DQF.vdi";
        }

        /// <summary>
        /// One setting, "100", with the pressure loss and sound level that the DQF calculator gives
        /// at each air flow, with the row's damper.
        /// </summary>
        public override DQFDataArrayDTO CreateOutComes(IEnumerable<DQFCalculationDTO> Calculations)
        {
            // Calculations is read three times, by Min, Max and the loop, so a lazy sequence is
            // evaluated each time. airflowMinMax joins the lowest and highest flow with a
            // semicolon: flows 80, 200 and 360 give "80;360".
            var dataArray = new DQFDataArrayDTO
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new AirUnitsDTO(),
                airflowMinMax = $"{Calculations.Min(cal => cal.AirFlow)};{Calculations.Max(cal => cal.AirFlow)}",
                Settings = new[]
                {
                    new DQFSettingDTO { name = "100", OutComes = new List<DQFOutcomeDTO>() }
                }
            };
            foreach (var item in Calculations)
            {
                // A new calculator per row, filled with that row's inputs and zeroed outputs
                // before misModelos is called.
                _DQF = new clsDQF();
                _DQF.Idioma = _idioma;
                // The model is the text before the first dash of the row's Type: "DQF-Z-300" gives
                // "DQF". A Type without a dash is passed whole.
                _DQF.TIPO = item.Type.Split('-')[0];
                // int.Parse throws on a non-numeric NW, and CreateExport reports that as "BIM".
                _DQF.NW = int.Parse(item.NW);
                // The damper comes from the data point and is the same for every row.
                _DQF.Compuerta = _dPoint.OpenDamper;
                _DQF.Aire = item.Air;
                _DQF.NWx = 0;
                _DQF.VZU = item.AirFlow;
                _DQF.LWA = 0;
                _DQF.APT = 0;
                _DQF.X = 0;
                _DQF.Vmax = 0;
                _DQF.Atoh = 0;
                _DQF.Atok = 0;
                _DQF.Xkr = 0;
                _DQF.Yh = 0;
                _DQF.I = 0;
                _DQF.Tv = 0;
                _DQF.NuevoCodigo = _newCode;
                // Called only once every input above is set; the results are read from
                // getDifusores afterwards.
                _DQF.misModelos();
                // Each diffuser returned adds one outcome, so a row can add several outcomes or
                // none, all in the single "100" setting.
                foreach (var diffuser in _DQF.getDifusores)
                {
                    // The first non-empty text wins across all rows. Only the dPoint setter clears
                    // it, so a second export of the same point keeps the text from the first.
                    if (string.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = diffuser.TEXTO;
                    }
                    dataArray.Settings[0].OutComes.Add(new DQFOutcomeDTO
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
                // The initializer runs in written order. dataArray, whose CreateOutComes fills
                // _longDescription, is therefore evaluated before longDescription reads it. The
                // limits follow nwCod, while the parameters and geometry follow dPoint.Type, so
                // the two codes should match. The attributes are the data point's own values,
                // formatted with ToString in the current culture.
                var export = new DQFExportDTO
                {
                    orderCode = nwCod,
                    attributes = new List<DQFAttributeDTO>
                    {
                        new DQFAttributeDTO { name = "airFlow", value = _dPoint.AirFlow.ToString(), unit = "15001" },
                        new DQFAttributeDTO { name = "pressureDiff", value = _dPoint.PressureLoss.ToString(), unit = "19001" },
                        new DQFAttributeDTO { name = "soundLevel", value = _dPoint.SoundLevel.ToString(), unit = "25002" }
                    },
                    lineasBIM = _GEOLines,
                    dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => nwCod.StartsWith(x.Type)))),
                    longDescription = _longDescription,
                    cadGeometryVariables = DataPointCurves.Variables(_Parameter, (name, value) => new DQFVariableGeoDTO { name = name, value = value })
                };

                // componentType stays unset unless the base class's withBIMTrimble flag is on.
                if (withBIMTrimble)
                    export.componentType = "airOutlet";

                // The writer is disposed before ToArray so that its buffered text reaches the
                // stream; ToArray still works on the closed stream. Encoding.UTF8 writes a byte
                // order mark, so the returned string begins with U+FEFF.
                using (var MS = new MemoryStream())
                {
                    using (var sw = new StreamWriter(MS, Encoding.UTF8))
                    {
                        new XmlSerializer(typeof(DQFExportDTO)).Serialize(sw, export);
                    }
                    output = Encoding.UTF8.GetString(MS.ToArray());
                }
            }
            catch (Exception)
            {
                // The original exception and its message are dropped, and callers see only "BIM".
                throw new Exception("BIM");
            }
            return output;
        }
        #endregion
    }
}
