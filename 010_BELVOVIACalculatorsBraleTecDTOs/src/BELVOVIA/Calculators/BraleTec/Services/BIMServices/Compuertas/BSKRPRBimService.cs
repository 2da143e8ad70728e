/*
 * Builds an XML BIM export for BSKRPR dampers from one selected data point. Setting dPoint stores
 * the point, takes its Type as the product code and loads geometry lines from a file name derived
 * from that code. CreateExport then picks limits by parts of the order code, spreads each limit
 * into eight airflows, and runs a clsBSKRPR calculator per airflow. It collects the pressure-loss
 * and sound rows into one data array and serializes everything. The point, code, geometry lines
 * and long description are instance state shared by these calls, so dPoint must be set before
 * CreateOutComes or CreateExport runs.
 */
namespace BELVOVIA.Calculators.BraleTec.Services.BIMServices.Compuertas
{
    using BELVOVIA.Calculators.SoldeVo.Compuertas;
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


    public class BSKRPRBimService : BimService<BSKRPRLimitDTO, BSKRPRCalculationDTO, AirUnitsDTO, BSKRPRDataArrayDTO, BSKRPRlimitsDTO, BSKRPRVariableGeoDTO, XParameterDTO, XParametersDTO>, IBSKRPRBimService
    {
        /// <summary>
        /// Replaced by a fresh calculator for every airflow in CreateOutComes, so inputs set on one
        /// instance never carry over to the next.
        /// </summary>
        private IBSKRPR _SoldeVo;
        private string _idioma;

        private BSKRPRDataPointDTO _dPoint;
        private string _newCode;

        public string idioma
        {
            get => _idioma;
            // The language is also kept in _idioma, because CreateOutComes discards this
            // calculator and copies _idioma into each new one.
            set
            {
                _idioma = value;
                _SoldeVo.Idioma = value;
            }
        }

        public BSKRPRDataPointDTO dPoint
        {
            get => _dPoint;
            // Setting a point has side effects: its Type becomes the code passed to the
            // calculator, and the geometry file is loaded at once. A null value is stored and then
            // throws when Type is read.
            set
            {
                _dPoint = value;
                _newCode = _dPoint.Type;
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }

        /// <summary>
        /// The string names the limits XML for this model and goes to the base class. A default
        /// calculator exists so idioma can be set before any point.
        /// </summary>
        public BSKRPRBimService() : base("BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Compuertas.BSKRPRLimits.xml")
        {
            _SoldeVo = new clsBSKRPR();
        }

        /// <summary>
        /// Keeps dash-separated segments 0, 1 and 10, keeps segment 8 only when it is HAN
        /// (otherwise xxx), and masks the rest with x. For "A-B-c-d-e-f-g-h-HAN-j-K-l" the name
        /// part is "A-B-x-x-x-x-x-x-HAN-x-K-x". A code with fewer than eleven segments throws
        /// IndexOutOfRangeException.
        /// </summary>
        public override string GEOFileName(string nwCod)
        {
            string[] lista = nwCod.Split('-');

            string origen = lista[8] == "HAN" ? "HAN" : "xxx";

            string _strCODI = string.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}-{11}",
                                                lista[0], lista[1], "x", "x", "x", "x", "x", "x",
                                                origen, "x", lista[10], "x");

            return string.Format(_RutaGEO + "Compuertas.BSKRPR.{0}.vdi", _strCODI);
        }

        /// <summary>
        /// Splits the Min..Max range into seven equal steps, giving eight airflows that include
        /// both ends, each rounded with Math.Round's default to-even rule. Min 100, Max 800 gives
        /// step 100 and airflows 100, 200 … 800. Min 0, Max 10 gives 0, 1, 3, 4, 6, 7, 9, 10. Min
        /// and Max must parse as doubles under the current culture.
        /// </summary>
        public override IEnumerable<BSKRPRCalculationDTO> CreateCalculators(BSKRPRLimitDTO Limit)
        {
            double _AirMinimo = double.Parse(Limit.Min);
            double _AirMaximo = double.Parse(Limit.Max);
            var listaDTOs = new List<BSKRPRCalculationDTO>();

            for (int i = 0; i <= 7; i++)
            {

                listaDTOs.Add(new BSKRPRCalculationDTO
                {
                    Type = Limit.Type,
                    AirFlow = (int)Math.Round(_AirMinimo + ((_AirMaximo - _AirMinimo) / 7 * i), 0)
                });
            }

            return listaDTOs;
        }

        /// <summary>
        /// Applies the same eight-point spread to each limit in input order, so n limits give 8n
        /// calculations and no limits give an empty list.
        /// </summary>
        public override IEnumerable<BSKRPRCalculationDTO> CreateCalculators(IEnumerable<BSKRPRLimitDTO> Limits)
        {
            var listaDTOs = new List<BSKRPRCalculationDTO>();

            foreach (var Limit in Limits)
            {
                double _AirMinimo = double.Parse(Limit.Min);
                double _AirMaximo = double.Parse(Limit.Max);


                for (int j = 0; j <= 7; j++)
                {

                    listaDTOs.Add(new BSKRPRCalculationDTO
                    {
                        Type = Limit.Type,
                        AirFlow = (int)Math.Round(_AirMinimo + ((_AirMaximo - _AirMinimo) / 7 * j), 0)
                    });
                }
            }
            return listaDTOs;
        }

        /// <summary>
        /// airflowMinMax is taken from the whole input before any calculation; an empty input makes
        /// Min throw InvalidOperationException. Every row returned for every airflow goes into the
        /// single setting named 100.
        /// </summary>
        public override BSKRPRDataArrayDTO CreateOutComes(IEnumerable<BSKRPRCalculationDTO> Calculations)
        {
            BSKRPRDataArrayDTO dataArray = new BSKRPRDataArrayDTO
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new AirUnitsDTO(),
                airflowMinMax = string.Format("{0};{1}", Calculations.Min(cal => cal.AirFlow), Calculations.Max(cal => cal.AirFlow)),
                Settings = new List<BSKRPRSettingDTO>
                { new BSKRPRSettingDTO() {
                    name = "100"
                   ,OutComes = new List< BSKRPROutcomeDTO>() }
            }.ToArray()
            };

            foreach (var cal in Calculations)
            {
                _SoldeVo = new clsBSKRPR();
                _SoldeVo.Idioma = _idioma;

                _SoldeVo.Modelo = "BSKRPR";
                _SoldeVo.VZU = cal.AirFlow;
                _SoldeVo.VS = 0;
                _SoldeVo.AP = 0;
                _SoldeVo.Lwa = 0;
                // The calculator receives SI only when the point's ASG is exactly "ASG", and an
                // empty string otherwise.
                _SoldeVo.ASG = _dPoint.ASG == "ASG" ? "SI" : "";
                _SoldeVo.EJECUTA = _dPoint.EJECUTA;
                _SoldeVo.ACTUADOR = _dPoint.ACTUADOR;

                _SoldeVo.limitesVZU = new double[] { 0, 64800 };
                _SoldeVo.limitesVS = new double[] { 0, 15 };
                _SoldeVo.limitesAP = new double[] { 0, 750 };
                _SoldeVo.limitesLWA = new double[] { 0, 70 };
                _SoldeVo.Diametro = _dPoint.NW;
                _SoldeVo.DiametroX = 0;
                _SoldeVo.Longitud = _dPoint.L;
                _SoldeVo.NuevoCodigo = _newCode;


                // These two calls run only after all inputs are set, and results are read from
                // getBSKRPR only afterwards.
                _SoldeVo.Iniciame();
                _SoldeVo.misModelos();

                foreach (var item in _SoldeVo.getBSKRPR)
                {
                    // Only the first non-empty TEXTO is kept, so the description comes from the
                    // earliest result row; CreateExport clears it beforehand.
                    if (string.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = item.TEXTO;
                    }
                    dataArray.Settings[0].OutComes.Add(new BSKRPROutcomeDTO
                    {
                        Type = cal.Type,
                        AirFlow = cal.AirFlow,
                        PressureLoss = item.AP,
                        SoundLevel = item.LWAstr
                    });
                }

            }

            return dataArray;
        }
        public override string CreateExport(string nwCod)
        {
            string result;
            // Any failure inside is rethrown as an Exception whose message is BIM, for example an
            // unset point, a malformed code, or no matching limits (which reaches Min on an empty
            // list).
            try
            {
                // Cleared so the description is taken from this export's results. The initializer
                // assigns dataArray before longDescription, so CreateOutComes has filled it by
                // then.
                _longDescription = null;
                // Limits match when their Type contains characters 0–5 of the order code, a dash,
                // and characters 9–11; a code shorter than 12 characters throws in Substring. The
                // attribute values come from the data point, not from the computed rows.
                var export = new BSKRPRExportDTO()
                {
                    orderCode = nwCod,
                    attributes = new List<BSKRPRAttributeDTO>()
                                    { new BSKRPRAttributeDTO{name = "airFlow",value = dPoint.AirFlow.ToString(),unit = "15001"},
                                    new BSKRPRAttributeDTO{name = "pressureDiff",value = dPoint.PressureLoss.ToString(),unit = "19001"},
                                    new BSKRPRAttributeDTO{name = "soundLevel",value = dPoint.SoundLevel.ToString(),unit = "25002"}
                                    }.ToList(),
                    lineasBIM = _GEOLines,
                    dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => x.Type.Contains( nwCod.Substring(0, 6) + "-" + nwCod.Substring(9, 3))))),
                    longDescription = _longDescription,
                };

                // componentType is set only under the Trimble flag and otherwise keeps its
                // default.
                if (withBIMTrimble)
                {
                    export.componentType = "fireDamper";
                }

                export.cadGeometryVariables = new List<BSKRPRVariableGeoDTO>()
                                        { new BSKRPRVariableGeoDTO{name = "NW", value = _dPoint.NW.ToString()},
                                        new BSKRPRVariableGeoDTO{name = "L", value = _dPoint.L.ToString()},
                                        }.ToList();

                // Serializes the export to UTF-8 XML in memory and decodes the whole buffer into
                // the returned string.
                using (MemoryStream ms = new MemoryStream())
                using (StreamWriter sw = new StreamWriter(ms, Encoding.UTF8))
                {
                    XmlSerializer xmlSerializer = new XmlSerializer(typeof(BSKRPRExportDTO));
                    xmlSerializer.Serialize(sw, export);
                    ms.Position = 0; result = Encoding.UTF8.GetString(ms.ToArray());
                }
            }
            catch (Exception) { throw new Exception("BIM"); }
            return result;
        }
    }
}
