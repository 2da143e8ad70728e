/*
 * Turns one calculated DQJ diffuser into an XML BIM export string. The caller sets idioma and then
 * dPoint. The dPoint setter reloads the parameter file, picks the parameter row for the point's
 * Type and loads the geometry lines, so CreateExport must come after it. CreateExport keeps the
 * limit rows whose TYP starts the given code and lets the base class turn them into calculation
 * rows. CreateOutComes runs a fresh DQJ calculator on each row, with model, size, air and flow
 * from the row and damper, air jet and ceiling from the data point. It collects pressure loss and
 * sound level, and keeps the first non-empty calculator text as the long description.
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
    /// Builds the BIM export of a DQJ air diffuser from the calculated row in dPoint: its air flow,
    /// pressure loss and sound level, the DQJ calculator's curves over the model's limits, the
    /// geometry variables of its parameter row and its geometry.
    /// </summary>
    public class DQJBimService : BimService<DQJLimitDTO, DQJCalculationDTO, AirUnitsDTO, DQJDataArrayDTO, DQJlimitsDTO, VariableGeoDTO, DQJParameterDTO, DQJParametersDTO>, IDQJBimService
    {
        #region Campos
        /// <summary>
        /// Language handed to every calculator in CreateOutComes, so set it before CreateExport.
        /// </summary>
        private string _idioma;
        /// <summary>
        /// Null until dPoint is set; CreateExport and CreateOutComes read it without any check.
        /// </summary>
        private DQJDataPointDTO _dPoint;
        /// <summary>
        /// The data point's Type, used for the parameter row, the geometry file and each
        /// calculator's NuevoCodigo.
        /// </summary>
        private string _newCode;
        private DQJParameterDTO _Parameter;
        /// <summary>
        /// Replaced by a new calculator for every calculation row, so no result of one row carries
        /// into the next.
        /// </summary>
        private IDQJ _DQJ;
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
        public DQJDataPointDTO dPoint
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
                ChargeParameters(_RutaPARAMETERS + @"Difusores.DQJParameters.xml");
                _Parameter = DataPointCurves.ParameterOf(_Parameters, _newCode);
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }
        #endregion

        #region Constructor
        public DQJBimService() : base(@"BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Difusores.DQJLimits.xml")
        {
        }
        #endregion

        #region Métodos
        /// <summary>
        /// The code is ignored: every DQJ code maps to the single Difusores.DQJ.vdi file under
        /// _RutaGEO.
        /// </summary>
        public override string GEOFileName(string nwCod)
        {
            return _RutaGEO + @"Difusores.DQJ.vdi";
        }

        /// <summary>
        /// One setting, "100", with the pressure loss and sound level that the DQJ calculator gives
        /// at each air flow, with the screen's settings of the row (damper, air jet, ceiling).
        /// </summary>
        public override DQJDataArrayDTO CreateOutComes(IEnumerable<DQJCalculationDTO> Calculations)
        {
            // Calculations is read three times, by Min, Max and the loop, so a lazy sequence is
            // evaluated each time. airflowMinMax joins the lowest and highest flow with a
            // semicolon: flows 120, 240 and 480 give "120;480".
            var dataArray = new DQJDataArrayDTO
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new AirUnitsDTO(),
                airflowMinMax = $"{Calculations.Min(cal => cal.AirFlow)};{Calculations.Max(cal => cal.AirFlow)}",
                Settings = new[]
                {
                    new DQJSettingDTO { name = "100", OutComes = new List<DQJOutcomeDTO>() }
                }
            };
            foreach (var item in Calculations)
            {
                // A new calculator per row, filled with that row's inputs and zeroed outputs
                // before misModelos is called.
                _DQJ = new clsDQJ();
                _DQJ.Idioma = _idioma;
                _DQJ.TIPO = item.Model;
                // int.Parse throws on a non-numeric NW, and CreateExport reports that as "BIM".
                _DQJ.NW = int.Parse(item.NW);
                _DQJ.NWx = 0;
                // Damper, air jet and ceiling influence come from the data point and are the same
                // for every row.
                _DQJ.Compuerta = _dPoint.OpenDamper;
                _DQJ.Aire = item.Air;
                _DQJ.Lama = _dPoint.AirJet;
                _DQJ.Techo = _dPoint.CeilingInfluence;
                _DQJ.VZU = item.AirFlow;
                _DQJ.LWA = 0;
                _DQJ.APT = 0;
                _DQJ.X = 0;
                _DQJ.Y = 0;
                _DQJ.Vmax = 0;
                _DQJ.Atoh = 0;
                _DQJ.Atok = 0;
                _DQJ.Xkr = 0;
                _DQJ.Yh = 0;
                _DQJ.I = 0;
                _DQJ.Tv = 0;
                _DQJ.NuevoCodigo = _newCode;
                // Called only once every input above is set; the results are read from
                // getDifusores afterwards.
                _DQJ.misModelos();
                // Each diffuser returned adds one outcome, so a row can add several outcomes or
                // none, all in the single "100" setting.
                foreach (var diffuser in _DQJ.getDifusores)
                {
                    // The first non-empty text wins across all rows. Only the dPoint setter clears
                    // it, so a second export of the same point keeps the text from the first.
                    if (string.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = diffuser.TEXTO;
                    }
                    dataArray.Settings[0].OutComes.Add(new DQJOutcomeDTO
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
                // _longDescription, is therefore evaluated before longDescription reads it, and
                // moving longDescription above dataArray would export the earlier value. The
                // limits follow nwCod, while the parameters and geometry follow dPoint.Type. The
                // attributes are the data point's own values, formatted with ToString in the
                // current culture.
                var export = new DQJExportDTO
                {
                    orderCode = nwCod,
                    attributes = new List<DQJAttributeDTO>
                    {
                        new DQJAttributeDTO { name = "airFlow", value = _dPoint.AirFlow.ToString(), unit = "15001" },
                        new DQJAttributeDTO { name = "pressureDiff", value = _dPoint.PressureLoss.ToString(), unit = "19001" },
                        new DQJAttributeDTO { name = "soundLevel", value = _dPoint.SoundLevel.ToString(), unit = "25002" }
                    },
                    lineasBIM = _GEOLines,
                    dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => nwCod.StartsWith(x.Type)))),
                    longDescription = _longDescription,
                    cadGeometryVariables = DataPointCurves.Variables(_Parameter, (name, value) => new DQJVariableGeoDTO { name = name, value = value })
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
                        new XmlSerializer(typeof(DQJExportDTO)).Serialize(sw, export);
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
