/*
 * Turns one calculated TVO diffuser row into an XML BIM document. Setting dPoint stores the row's
 * Type as the code, loads the TVO parameters, picks the row for that code and loads the geometry
 * lines. CreateExport then uses that state: it takes the limits whose Type prefixes the code and
 * passes them to CreateCalculators. For each resulting calculation, CreateOutComes runs a new TVO
 * calculator with the model and air parsed from the calculation's Type and the row's size and gap.
 * The export adds the row's values, the parameter row as geometry variables and the first
 * description text any calculator returns.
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
    /// Builds the BIM export of a TVO air diffuser from the calculated row in dPoint: its air flow,
    /// pressure loss and sound level, the TVO calculator's curves over the model's limits, the
    /// geometry variables of its parameter row and its geometry.
    /// </summary>
    public class TVOBimService : BimService<TVOLimitDTO, TVOCalculationDTO, AirUnitsDTO, TVODataArrayDTO, TVOlimitsDTO, TVOVariableGeoDTO, TVOParameterDTO, TVOParametersDTO>
    {
        #region Campos
        /// <summary>
        /// Language given to the calculators; it is read during CreateExport, so it must be set by
        /// then.
        /// </summary>
        private string _idioma;
        private TVODataPointDTO _dPoint;
        /// <summary>
        /// The row's Type; it selects the parameter row and is passed to each calculator as
        /// NuevoCodigo.
        /// </summary>
        private string _newCode;
        /// <summary>
        /// Holds a new calculator for each flow; after an export, the last one.
        /// </summary>
        private ITVO _TVO;
        private TVOParameterDTO _Parameter;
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
        public TVODataPointDTO dPoint
        {
            get { return _dPoint; }
            set
            {
                _dPoint = value;
                // Without this reset, a new row would keep the description of the previous row.
                _longDescription = null;
                _newCode = _dPoint.Type;
                // Parameters are loaded on every assignment, and before ParameterOf reads
                // _Parameters.
                ChargeParameters(_RutaPARAMETERS + @"Difusores.TVOParameters.xml");
                _Parameter = DataPointCurves.ParameterOf(_Parameters, _newCode);
                // The geometry lines are loaded with the row, so each export of it reuses them.
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }
        #endregion

        #region Constructor
        public TVOBimService() : base(@"BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Difusores.TVOLimits.xml")
        {
        }
        #endregion

        #region Métodos
        /// <summary>
        /// Every TVO code uses the same geometry file; nwCod is not part of the path.
        /// </summary>
        public override string GEOFileName(string nwCod)
        {
            return _RutaGEO + @"Difusores.TVO.vdi";
        }

        /// <summary>
        /// One setting, "100", with the pressure loss and sound level that the TVO calculator gives
        /// at each air flow, with the row's size, air and number of rings (Gap).
        /// </summary>
        public override TVODataArrayDTO CreateOutComes(IEnumerable<TVOCalculationDTO> Calculations)
        {
            // airflowMinMax is "min;max" of the flows: 90, 180 and 360 give "90;360".
            var dataArray = new TVODataArrayDTO
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new AirUnitsDTO(),
                airflowMinMax = $"{Calculations.Min(cal => cal.AirFlow)};{Calculations.Max(cal => cal.AirFlow)}",
                Settings = new[]
                {
                    new TVOSettingDTO { name = "100", OutComes = new List<TVOOutcomeDTO>() }
                }
            };
            foreach (var item in Calculations)
            {
                // A new calculator for every flow, so no run builds on the previous one.
                _TVO = new clsTVO();
                _TVO.Idioma = _idioma;
                // The Type is split on dashes: "A-B-C" gives TIPO "A" and Aire "B". A Type without
                // a dash fails on the air below, and CreateExport reports that failure as "BIM".
                _TVO.TIPO = item.Type.Split('-')[0];
                _TVO.NW = _dPoint.NW;
                _TVO.Aire = item.Type.Split('-')[1];
                _TVO.Separa = _dPoint.Gap;
                // The outputs are zeroed before each run; for one row, only TIPO, Aire and VZU
                // differ between flows.
                _TVO.NWx = 0;
                _TVO.VZU = item.AirFlow;
                _TVO.LWA = 0;
                _TVO.APT = 0;
                _TVO.X = 0;
                _TVO.Vmax = 0;
                _TVO.Atoh = 0;
                _TVO.Atok = 0;
                _TVO.Xkr = 0;
                _TVO.Yh = 0;
                _TVO.I = 0;
                _TVO.Tv = 0;
                _TVO.NuevoCodigo = _newCode;
                // Runs the calculation after every input is set; the results come back through
                // getDifusores.
                _TVO.misModelos();
                // Each returned diffuser adds one outcome, so a flow can give several outcomes or
                // none.
                foreach (var diffuser in _TVO.getDifusores)
                {
                    // Keeps the first non-empty TEXTO of the export and ignores the rest.
                    if (string.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = diffuser.TEXTO;
                    }
                    dataArray.Settings[0].OutComes.Add(new TVOOutcomeDTO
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
                // dataArray is assigned before longDescription, so the description CreateOutComes
                // stores is already there when read. A limit of Type "AB" matches code "ABC1" but
                // not "XAB"; every match is calculated.
                var export = new TVOExportDTO
                {
                    orderCode = nwCod,
                    attributes = new List<TVOAttributeDTO>
                    {
                        new TVOAttributeDTO { name = "airFlow", value = _dPoint.AirFlow.ToString(), unit = "15001" },
                        new TVOAttributeDTO { name = "pressureDiff", value = _dPoint.PressureLoss.ToString(), unit = "19001" },
                        new TVOAttributeDTO { name = "soundLevel", value = _dPoint.SoundLevel.ToString(), unit = "25002" }
                    },
                    lineasBIM = _GEOLines,
                    dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => nwCod.StartsWith(x.Type)))),
                    longDescription = _longDescription,
                    cadGeometryVariables = DataPointCurves.Variables(_Parameter, (name, value) => new TVOVariableGeoDTO { name = name, value = value })
                };

                // componentType is written only for Trimble; otherwise it keeps the DTO's default.
                if (withBIMTrimble)
                    export.componentType = "airOutlet";

                using (var MS = new MemoryStream())
                {
                    // The writer must be closed before ToArray so that its buffer reaches MS.
                    using (var sw = new StreamWriter(MS, Encoding.UTF8))
                    {
                        new XmlSerializer(typeof(TVOExportDTO)).Serialize(sw, export);
                    }
                    // The UTF-8 byte order mark that the writer emits stays in the string, which
                    // therefore starts with U+FEFF; ToArray works on the closed stream.
                    output = Encoding.UTF8.GetString(MS.ToArray());
                }
            }
            catch (Exception)
            {
                // The caught exception is not kept; only the message "BIM" reaches the caller.
                throw new Exception("BIM");
            }
            return output;
        }
        #endregion
    }
}
