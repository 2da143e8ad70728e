/*
 * Builds an XML BIM export for a BKPEN order code. Setting dPoint loads the parameter record and
 * geometry lines that match the code. CreateExport then expands the limits found by code prefix
 * into airflow points, runs a new clsBKPEN calculator per point to collect pressure loss and sound
 * level, and serialises order attributes, geometry lines, results, description and seven CAD
 * variables with XmlSerializer. The steps share _dPoint, _newCode, _Parameter, _GEOLines and
 * _longDescription, so dPoint has to be assigned before CreateExport, and one instance handles one
 * export at a time.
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
    public class BKPENBimService : BimService<BKPENLimitDTO, BKPENCalculationDTO, AirUnitsDTO, BKPENDataArrayDTO, BKPENlimitsDTO, BKPENVariableGeoDTO, BKPENParameterDTO, BKPENParametersDTO>, IBKPENBimService
    {
        #region Campos
        /// <summary>
        /// Target of the idioma setter until CreateOutComes replaces it with a fresh calculator per
        /// point. Afterwards it holds the last point's calculator.
        /// </summary>
        private IBKPEN _SoldeVo;
        private string _idioma;
        private BKPENDataPointDTO _dPoint;
        private string _newCode;
        /// <summary>
        /// Record picked in the dPoint setter. It supplies L, H, B, x, VT, FS and RSD to the
        /// export.
        /// </summary>
        private BKPENParameterDTO _Parameter;
        #endregion
        #region Propiedades
        public string idioma
        {
            get { return _idioma; }
            set
            {
                // _idioma is the copy CreateOutComes passes to every new calculator, so the
                // language survives the replacement of _SoldeVo.
                _idioma = value;
                _SoldeVo.Idioma = value;
            }
        }
        public BKPENDataPointDTO dPoint
        {
            get { return _dPoint; }
            // Assigning reloads the parameter file, _Parameter and _GEOLines from the code in
            // Type. Do it before CreateExport and again when the code changes. A null value throws
            // a NullReferenceException.
            set
            {
                _dPoint = value;
                _newCode = _dPoint.Type;
                ChargeParameters(_RutaPARAMETERS + @"Compuertas.BKPENParameters.xml");
                // The prefix here is 17 characters, so codes shorter than that throw
                // ArgumentOutOfRangeException.
                _Parameter = GetOneParameters(x => x.Type.Contains(_newCode.Substring(0, 17)));
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }
        #endregion

        #region Constructor

        /// <summary>
        /// Passes the BKPEN limits resource to the base class and creates an initial calculator for
        /// the idioma setter to use before any export.
        /// </summary>
        public BKPENBimService() : base(@"BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Compuertas.BKPENLimits.xml")
        {
            _SoldeVo = new clsBKPEN();
        }
        #endregion

        #region Métodos
        public override string GEOFileName(string nwCod)
        {
            // At least eleven '-'-separated segments are required, because indexes 8 and 10 are
            // read.
            var nwCodSplit = nwCod.Split('-');
            var fireDoor = "";
            switch (nwCodSplit[8])
            {
                case "HAN":
                    fireDoor = "HAN";
                    break;
                case "B10":
                case "B11":
                case "B40":
                    fireDoor = "Bxx";
                    break;
                default:
                    fireDoor = "Sxx";
                    break;
            }
            // Segment 10 reduces to two outcomes: "R00" stays "R00", and any other value becomes
            // "R05".
            var r = nwCodSplit[10] == "R00" ? "R00" : "R05";
            // Example: segment 0 "BKPEN", segment 8 "B11" and segment 10 "R20" give the key
            // "BKPEN-x-x-x-x-x-x-x-Bxx-x-R05-x". Segment 8 "HAN" keeps "HAN", and an unlisted
            // value gives "Sxx".
            var potKey = $"{nwCodSplit[0]}-x-x-x-x-x-x-x-{fireDoor}-x-{r}-x";
            return string.Format(_RutaGEO + @"Compuertas.BKPEN.{0}.vdi", potKey);
        }
        /// <summary>
        /// Eight points from Min to Max inclusive, at steps of (Max - Min) / 7, rounded
        /// half-to-even. Example: Min 100 and Max 800 give 100, 200, … 800. Min and Max are parsed
        /// with the current culture, and invalid text throws FormatException.
        /// </summary>
        public override IEnumerable<BKPENCalculationDTO> CreateCalculators(BKPENLimitDTO Limit)
        {
            var Min = Double.Parse(Limit.Min);
            var Max = Double.Parse(Limit.Max);
            var outComes = new List<BKPENCalculationDTO>();
            for (int i = 0; i <= 7; i += 1)
            {
                outComes.Add(new BKPENCalculationDTO
                {
                    Type = Limit.Type,
                    AirFlow = (int)Math.Round(Min + (Max - Min) / 7 * i, 0)
                });
            }
            return outComes;
        }
        /// <summary>
        /// Applies the same eight-point expansion to every limit and appends the results in input
        /// order. No limits gives an empty list.
        /// </summary>
        public override IEnumerable<BKPENCalculationDTO> CreateCalculators(IEnumerable<BKPENLimitDTO> Limits)
        {
            var outComes = new List<BKPENCalculationDTO>();
            foreach (var item in Limits)
            {
                var Min = Double.Parse(item.Min);
                var Max = Double.Parse(item.Max);
                for (int i = 0; i <= 7; i += 1)
                {
                    outComes.Add(new BKPENCalculationDTO
                    {
                        Type = item.Type,
                        AirFlow = (int)Math.Round(Min + (Max - Min) / 7 * i, 0)
                    });
                }
            }
            return outComes;
        }
        public override BKPENDataArrayDTO CreateOutComes(IEnumerable<BKPENCalculationDTO> Calculations)
        {
            // The single setting holds every outcome. airflowMinMax is "min;max" of the
            // calculation airflows, for example "0;10" for the Min 0, Max 10 points.
            var BKPENDataArray = new BKPENDataArrayDTO
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new AirUnitsDTO(),
                airflowMinMax = $"{Calculations.Min(cal => cal.AirFlow)};{Calculations.Max(cal => cal.AirFlow)}",
                Settings = new List<BKPENSettingDTO>
                {
                new BKPENSettingDTO
                    {
                        name = "100",
                        OutComes = new List<BKPENOutcomeDTO>()
                    }
                }.ToArray()
            };

            // Reset so that the first text from this run's results becomes the description.
            _longDescription = null;
            foreach (var item in Calculations.ToList())
            {
                // One new calculator per point, differing only in VZU. Unlike the BKAEN
                // calculator, no Longitud is set.
                _SoldeVo = new clsBKPEN
                {
                    Idioma = _idioma,
                    Modelo = "BKPEN",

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
                    NuevoCodigo = _newCode,
                };
                // getBKPEN is read only after both of these calls have completed for this
                // instance.
                _SoldeVo.Iniciame();
                _SoldeVo.misModelos();


                foreach (var bkaen in _SoldeVo.getBKPEN)
                {
                    // Only the first non-empty description of this call is kept.
                    if (string.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = bkaen.TEXTO;
                    }
                    // Each returned result adds one outcome carrying the current point's type and
                    // airflow alongside the calculated AP and LWAstr.
                    BKPENDataArray.Settings[0].OutComes.Add(new BKPENOutcomeDTO
                    {
                        Type = item.Type,
                        AirFlow = item.AirFlow,
                        PressureLoss = bkaen.AP,
                        SoundLevel = bkaen.LWAstr
                    });
                }
            }
            return BKPENDataArray;
        }
        /// <summary>
        /// Depends on a prior dPoint assignment for the attributes, _GEOLines, _Parameter and the
        /// data point used in CreateOutComes.
        /// </summary>
        public override string CreateExport(string nwCod)
        {
            string output;
            try
            {
                // The initializer assigns members top to bottom. dataArray therefore runs
                // CreateOutComes and fills _longDescription before longDescription reads it, so
                // this order must be kept. Limits are matched on the first 13 characters of nwCod.
                var BKPENExport = new BKPENExportDTO
                {
                    orderCode = nwCod,
                    attributes = new List<BKPENAttributeDTO>()
                    {
                    new BKPENAttributeDTO
                    {
                        name = "airFlow",
                        value = dPoint.AirFlow.ToString(),
                        unit = "15001"
                    },
                    new BKPENAttributeDTO
                    {
                        name = "pressureDiff",
                        value = dPoint.PressureLoss.ToString(),
                        unit = "19001"
                    },
                    new BKPENAttributeDTO
                    {
                        name = "soundLevel",
                        value = dPoint.SoundLevel.ToString(),
                        unit = "25002"
                    }
                    }.ToList(),
                    lineasBIM = _GEOLines,
                    dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => x.Type.Contains(nwCod.Substring(0, 13))))),
                    longDescription = _longDescription,
                    cadGeometryVariables = new List<BKPENVariableGeoDTO>
                    {
                        new BKPENVariableGeoDTO()
                        {
                            // Seven geometry variables are emitted in this order, each formatted
                            // with ToString in the current culture.
                            name = "L",
                            value = _Parameter.L.ToString()
                        },
                        new BKPENVariableGeoDTO()
                        {
                            name = "H",
                            value = _Parameter.H.ToString()
                        },
                        new BKPENVariableGeoDTO()
                        {
                            name = "B",
                            value = _Parameter.B.ToString()
                        },
                        new BKPENVariableGeoDTO()
                        {
                            name = "X",
                            value = _Parameter.x.ToString()
                        },
                        new BKPENVariableGeoDTO()
                        {
                            name = "VT",
                            value = _Parameter.VT.ToString()
                        },
                        new BKPENVariableGeoDTO()
                        {
                            name = "FS",
                            value = _Parameter.FS.ToString()
                        },
                        new BKPENVariableGeoDTO()
                        {
                            name = "RSD",
                            value = _Parameter.RSD.ToString()
                        },
                    }.ToList()
                };

                // withBIMTrimble is inherited. componentType is only set when it is true.
                if (withBIMTrimble)
                    BKPENExport.componentType = "fireDamper";

                // The export is serialised into memory through a UTF-8 StreamWriter, and the bytes
                // are decoded back into the returned string.
                using (var MS = new MemoryStream())
                {
                    using (var sw = new StreamWriter(MS, Encoding.UTF8))
                    {
                        XmlSerializer xmlSerializer = new XmlSerializer(typeof(BKPENExportDTO));
                        xmlSerializer.Serialize(sw, BKPENExport);
                        MS.Position = 0;
                        // ToArray returns the full buffer, independent of the Position set just
                        // before.
                        output = Encoding.UTF8.GetString(MS.ToArray());
                    }
                }
            }
            catch (Exception)
            {
                // Every exception from building or serialising the export is replaced by one with
                // the message "BIM", and the original is discarded.
                throw new Exception("BIM");
            }
            return output;
        }
        #endregion
    }
}
