/*
 * Builds an XML BIM export for a BKAEN order code. Setting dPoint loads the matching parameter
 * record and geometry lines. CreateExport then selects limits by code prefix, expands each limit
 * into eight airflow points with CreateCalculators, runs a fresh clsBKAEN calculator per point in
 * CreateOutComes, and serialises the result with XmlSerializer. State passes between these steps
 * through _dPoint, _newCode, _Parameter, _GEOLines and _longDescription, so dPoint must be set
 * before CreateExport, and two exports on one instance overwrite each other's state.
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
using BELVOVIA.Calculators.SoldeVo.Compuertas;
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.Services.BIMServices.Compuertas
{
    public class BKAENBimService : BimService<BKAENLimitDTO, BKAENCalculationDTO, AirUnitsDTO, BKAENDataArrayDTO, BKAENlimitsDTO, BKAENVariableGeoDTO, BKAENParameterDTO, BKAENParametersDTO>, IBKAENBimService
    {
        #region Campos
        /// <summary>
        /// Calculator that the idioma setter writes to. CreateOutComes replaces it with a new
        /// instance for each airflow point, so after an export it holds the last point's
        /// calculator.
        /// </summary>
        private IBKAEN _SoldeVo;
        private string _idioma;
        private BKAENDataPointDTO _dPoint;
        private string _newCode;
        /// <summary>
        /// Parameter record chosen when dPoint is set. CreateExport reads its B, H, L and x for the
        /// CAD geometry variables.
        /// </summary>
        private BKAENParameterDTO _Parameter;
        #endregion

        #region Propiedades
        public string idioma
        {
            get { return _idioma; }
            // The value is also kept in _idioma because CreateOutComes builds new calculators and
            // copies the language from there, not from the old _SoldeVo.
            set
            {
                _idioma = value;
                _SoldeVo.Idioma = value;
            }
        }
        public BKAENDataPointDTO dPoint
        {
            get { return _dPoint; }
            // Assigning a data point reloads the parameter file, reselects _Parameter and reloads
            // _GEOLines. It must therefore happen before CreateExport, and again whenever the code
            // changes. A null value throws at _dPoint.Type.
            set
            {
                _dPoint = value;
                _newCode = _dPoint.Type;
                ChargeParameters(_RutaPARAMETERS + @"Compuertas.BKAENParameters.xml");
                // Matches on the first 18 characters of the code. A shorter code makes Substring
                // throw ArgumentOutOfRangeException.
                _Parameter = GetOneParameters(x => x.Type.Contains(_newCode.Substring(0, 18)));
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }
        #endregion
        #region Constructor

        /// <summary>
        /// The base class receives the limits resource path. The calculator created here only gives
        /// the idioma setter a target before the first CreateOutComes.
        /// </summary>
        public BKAENBimService() : base(@"BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Compuertas.BKAENLimits.xml")
        {
            _SoldeVo = new clsBKAEN();
        }
        #endregion

        #region Métodos
        public override string GEOFileName(string nwCod)
        {
            // The code needs at least nine '-'-separated segments, or reading index 8 throws
            // IndexOutOfRangeException.
            var nwCodSplit = nwCod.Split('-');
            var fireDoor = "";
            
            switch (nwCodSplit[8])
            {
                case "HAN":
                    fireDoor = "HAN";
                    break;
                case "P10":
                case "P20":
                case "P30":
                    fireDoor = "P";
                    break;
                default:
                    fireDoor = "E";
                    break;
            }
            
            // Only segment 0 and the mapped segment 8 survive, and every other position becomes x.
            // Example: segment 0 "BKAEN" with segment 8 "P20" gives "BKAEN-x-x-x-x-x-x-x-P-x-x-x".
            var potKey = $"{nwCodSplit[0]}-x-x-x-x-x-x-x-{fireDoor}-x-x-x";
            return string.Format(_RutaGEO + @"Compuertas.BKAEN.{0}.vdi", potKey);
        }
        /// <summary>
        /// Returns eight points, i = 0 to 7, spaced (Max - Min) / 7 apart and rounded with
        /// Math.Round's default half-to-even rule. Example: Min 0 and Max 10 give 0, 1, 3, 4, 6, 7,
        /// 9, 10. Double.Parse uses the current culture and throws FormatException on unreadable
        /// text.
        /// </summary>
        public override IEnumerable<BKAENCalculationDTO> CreateCalculators(BKAENLimitDTO Limit)
        {
            var Min = Double.Parse(Limit.Min);
            var Max = Double.Parse(Limit.Max);
            var outComes = new List<BKAENCalculationDTO>();
            for (int i = 0; i <= 7; i += 1)
            {
                outComes.Add(new BKAENCalculationDTO
                {
                    Type = Limit.Type,
                    AirFlow = (int)Math.Round(Min + (Max - Min) / 7 * i, 0)
                });
            }
            return outComes;
        }
        /// <summary>
        /// Same expansion as the single-limit overload, eight points per limit appended in the
        /// order of Limits. An empty sequence gives an empty list.
        /// </summary>
        public override IEnumerable<BKAENCalculationDTO> CreateCalculators(IEnumerable<BKAENLimitDTO> Limits)
        {
            var outComes = new List<BKAENCalculationDTO>();
            foreach (var item in Limits)
            {
                var Min = Double.Parse(item.Min);
                var Max = Double.Parse(item.Max);
                for (int i = 0; i <= 7; i += 1)
                {
                    outComes.Add(new BKAENCalculationDTO
                    {
                        Type = item.Type,
                        AirFlow = (int)Math.Round(Min + (Max - Min) / 7 * i, 0)
                    });
                }
            }
            return outComes;
        }
        public override BKAENDataArrayDTO CreateOutComes(IEnumerable<BKAENCalculationDTO> Calculations)
        {
            // airflowMinMax joins the smallest and largest airflow with a semicolon, for example
            // "100;800". Every outcome goes into the single setting built here.
            var BKAENDataArray = new BKAENDataArrayDTO
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new AirUnitsDTO(),
                airflowMinMax = $"{Calculations.Min(cal => cal.AirFlow)};{Calculations.Max(cal => cal.AirFlow)}",
                Settings = new List<BKAENSettingDTO>
                {
                new BKAENSettingDTO
                    {
                        name = "100",
                        OutComes = new List<BKAENOutcomeDTO>()
                    }
                }.ToArray()
            };

            // Cleared so that the description comes from this run's results, not from an earlier
            // export.
            _longDescription = null;
            foreach (var item in Calculations.ToList())
            {
                // A new calculator per airflow point, where only VZU changes between points. The
                // fixed limit arrays and the _dPoint dimensions are the same for every point.
                _SoldeVo = new clsBKAEN
                {
                    Idioma = _idioma,
                    Modelo = "BKAEN",

                    VZU = item.AirFlow,
                    VS = 0,
                    AP = 0,
                    Lwa = 0,

                    ASG = _dPoint.ASG == "ASG" ? "SI" : "",
                    limitesVZU = new double[] { 0, 64800 },
                    limitesVS = new double[] { 0, 15 },
                    limitesAP = new double[] { 0, 750 },
                    limitesLWA = new double[] { 0, 70 },
                    Base = _dPoint.B,
                    BaseX = 0,
                    Altura = _dPoint.H,
                    AlturaX = 0,
                    Longitud = _dPoint.L,
                    NuevoCodigo = _newCode,
                };
                // Results are read from getBKAEN only after both calls have run on the new
                // instance.
                _SoldeVo.Iniciame();
                _SoldeVo.misModelos();

                foreach (var bkaen in _SoldeVo.getBKAEN)
                {
                    // Only the first description text returned is kept. _longDescription is
                    // cleared before the loop, so a text from an earlier export is not reused.
                    if (string.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = bkaen.TEXTO;
                    }
                    // Every result returned for a point adds one outcome tagged with that point's
                    // type and airflow.
                    BKAENDataArray.Settings[0].OutComes.Add(new BKAENOutcomeDTO
                    {
                        Type = item.Type,
                        AirFlow = item.AirFlow,
                        PressureLoss = bkaen.AP,
                        SoundLevel = bkaen.LWAstr
                    });
                }
            }

            return BKAENDataArray;
        }
        public override string CreateExport(string nwCod)
        {
            string output;
            try
            {
                // Object initializer assignments run in the order written, so dataArray runs
                // CreateOutComes before longDescription reads _longDescription. Swapping them
                // would export the previous run's description or null. Limits are filtered by the
                // first 14 characters of nwCod.
                var BKAENExport = new BKAENExportDTO
                {
                    orderCode = nwCod,
                    attributes = new List<BKAENAttributeDTO>()
                    {
                    new BKAENAttributeDTO
                    {
                        name = "airFlow",
                        value = dPoint.AirFlow.ToString(),
                        unit = "15001"
                    },
                    new BKAENAttributeDTO
                    {
                        name = "pressureDiff",
                        value = dPoint.PressureLoss.ToString(),
                        unit = "19001"
                    },
                    new BKAENAttributeDTO
                    {
                        name = "soundLevel",
                        value = dPoint.SoundLevel.ToString(),
                        unit = "25002"
                    }
                    }.ToList(),
                    lineasBIM = _GEOLines,
                    dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x=>x.Type.Contains(nwCod.Substring(0, 14))))),
                    longDescription = _longDescription,
                    cadGeometryVariables = new List<BKAENVariableGeoDTO>()
                    {
                        new BKAENVariableGeoDTO
                        {
                            // Geometry values come from _Parameter. For x, commas are replaced
                            // with dots, so a decimal comma from culture-dependent formatting is
                            // written as a dot.
                            name = "B",
                            value = _Parameter.B.ToString()
                        },
                         new BKAENVariableGeoDTO
                        {
                            name = "H",
                            value = _Parameter.H.ToString()
                        },
                        new BKAENVariableGeoDTO
                        {
                            name = "L",
                            value = _Parameter.L.ToString()
                        },
                        new BKAENVariableGeoDTO
                        {
                            name = "x",
                            value = _Parameter.x.ToString().Replace(",",".")
                        }
                    }.ToList()
                };

                // withBIMTrimble comes from the base class. When it is false, componentType is
                // left unassigned.
                if (withBIMTrimble)
                    BKAENExport.componentType = "fireDamper";

                using (var MS = new MemoryStream())
                {
                    using (var sw = new StreamWriter(MS, Encoding.UTF8))
                    {
                        XmlSerializer xmlSerializer = new XmlSerializer(typeof(BKAENExportDTO));
                        xmlSerializer.Serialize(sw, BKAENExport);
                        MS.Position = 0;
                        // MemoryStream.ToArray copies the whole buffer regardless of Position.
                        output = Encoding.UTF8.GetString(MS.ToArray());
                    }
                }
            }
            catch (Exception)
            {
                // Any failure above, including an unset dPoint or a malformed code, surfaces as an
                // Exception with the message "BIM", without the original exception attached.
                throw new Exception("BIM");
            }
            return output;
        }
        #endregion
    }
}
