/*
 * Turns one calculated DO diffuser into an XML BIM export string. The caller sets idioma and then
 * dPoint. The dPoint setter reloads the parameter file, picks the parameter row for the point's
 * Type and loads the geometry lines, so CreateExport must come after it. CreateExport picks the
 * model's limits from the point's air direction and size and lets the base class turn them into
 * calculation rows. CreateOutComes then runs a fresh DO calculator on each row and collects its
 * pressure loss and sound level. The first non-empty calculator text becomes the long description,
 * and the whole export is serialized to UTF-8 with XmlSerializer.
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
    /// Builds the BIM export of a DO air diffuser from the calculated row in dPoint: its air flow,
    /// pressure loss and sound level, the DO calculator's curves over the model's limits, the
    /// geometry variables of its parameter row and its geometry.
    /// </summary>
    public class DOBimService : BimService<DOLimitDTO, DOCalculationDTO, AirUnitsDTO, DODataArrayDTO, DOlimitsDTO, DOVariableGeoDTO, DOParameterDTO, DOParametersDTO>, IDOBimService
    {
        #region Campos
        /// <summary>
        /// Language handed to every calculator in CreateOutComes, so set it before CreateExport.
        /// </summary>
        private string _idioma;
        /// <summary>
        /// Null until dPoint is set; CreateExport and CreateOutComes read it without any check.
        /// </summary>
        private DODataPointDTO _dPoint;
        /// <summary>
        /// The data point's Type, used for the parameter row, the geometry file and each
        /// calculator's NuevoCodigo.
        /// </summary>
        private string _newCode;
        private DOParameterDTO _Parameter;
        /// <summary>
        /// Replaced by a new calculator for every calculation row, so no result of one row carries
        /// into the next.
        /// </summary>
        private IDO _DO;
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
        public DODataPointDTO dPoint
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
                ChargeParameters(_RutaPARAMETERS + @"Difusores.DOParameters.xml");
                _Parameter = DataPointCurves.ParameterOf(_Parameters, _newCode);
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }
        #endregion

        #region Constructor
        public DOBimService() : base(@"BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Difusores.DOLimits.xml")
        {
        }
        #endregion

        #region Métodos
        /// <summary>
        /// The code is ignored: every DO code maps to the single Difusores.DO.vdi file under
        /// _RutaGEO.
        /// </summary>
        public override string GEOFileName(string nwCod)
        {
            return _RutaGEO + @"Difusores.DO.vdi";
        }

        /// <summary>
        /// One setting, "100", with the pressure loss and sound level that the DO calculator gives
        /// at each air flow, with the row's damper.
        /// </summary>
        public override DODataArrayDTO CreateOutComes(IEnumerable<DOCalculationDTO> Calculations)
        {
            // Calculations is read three times, by Min, Max and the loop, so a lazy sequence is
            // evaluated each time. airflowMinMax joins the lowest and highest flow with a
            // semicolon: flows 100, 250 and 400 give "100;400".
            var dataArray = new DODataArrayDTO
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new AirUnitsDTO(),
                airflowMinMax = $"{Calculations.Min(cal => cal.AirFlow)};{Calculations.Max(cal => cal.AirFlow)}",
                Settings = new[]
                {
                    new DOSettingDTO { name = "100", OutComes = new List<DOOutcomeDTO>() }
                }
            };
            foreach (var item in Calculations)
            {
                // A new calculator per row, filled with that row's inputs and zeroed outputs
                // before misModelos is called.
                _DO = new clsDO();
                _DO.Idioma = _idioma;
                _DO.TIPO = item.Model;
                // int.Parse throws on a non-numeric NW, and CreateExport reports that as "BIM".
                _DO.NW = int.Parse(item.NW);
                _DO.Aire = item.Air;
                // The damper comes from the data point and is the same for every row, while model,
                // size, air and flow come from the row.
                _DO.Compuerta = _dPoint.OpenDamper;
                _DO.VZU = item.AirFlow;
                _DO.LWA = 0;
                _DO.APT = 0;
                _DO.X = 0;
                _DO.Y = 0;
                _DO.Vmax = 0;
                _DO.Atok = 0;
                _DO.Xkr = 0;
                _DO.I = 0;
                _DO.Tv = 0;
                _DO.NuevoCodigo = _newCode;
                // Called only once every input above is set; the results are read from
                // getDifusores afterwards.
                _DO.misModelos();
                // Each diffuser returned adds one outcome, so a row can add several outcomes or
                // none, all in the single "100" setting.
                foreach (var diffuser in _DO.getDifusores)
                {
                    // The first non-empty text wins across all rows. Only the dPoint setter clears
                    // it, so a second export of the same point keeps the text from the first.
                    if (string.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = diffuser.TEXTO;
                    }
                    dataArray.Settings[0].OutComes.Add(new DOOutcomeDTO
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
        /// The limits are those of the row's model, air direction and size (TYP "DO-Z-160"). Any
        /// failure, such as a code without limits or parameters, is reported as a "BIM" exception.
        /// </summary>
        public override string CreateExport(string nwCod)
        {
            string output;
            try
            {
                // The initializer runs in written order. dataArray, whose CreateOutComes fills
                // _longDescription, is therefore evaluated before longDescription reads it, and
                // moving longDescription above dataArray would export the earlier value. The
                // attributes are the data point's own values, formatted with ToString in the
                // current culture. nwCod is used only as orderCode, while the limits follow the
                // data point. An AirThrow of "intake" gives Z and any other value gives A, so NW
                // 250 with AirThrow "supply" selects "DO-A-250".
                var export = new DOExportDTO
                {
                    orderCode = nwCod,
                    attributes = new List<DOAttributeDTO>
                    {
                        new DOAttributeDTO { name = "airFlow", value = _dPoint.AirFlow.ToString(), unit = "15001" },
                        new DOAttributeDTO { name = "pressureDiff", value = _dPoint.PressureLoss.ToString(), unit = "19001" },
                        new DOAttributeDTO { name = "soundLevel", value = _dPoint.SoundLevel.ToString(), unit = "25002" }
                    },
                    lineasBIM = _GEOLines,
                    dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => x.Type == $"DO-{(_dPoint.AirThrow == "intake" ? "Z" : "A")}-{_dPoint.NW}"))),
                    longDescription = _longDescription,
                    cadGeometryVariables = DataPointCurves.Variables(_Parameter, (name, value) => new DOVariableGeoDTO { name = name, value = value })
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
                        new XmlSerializer(typeof(DOExportDTO)).Serialize(sw, export);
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
