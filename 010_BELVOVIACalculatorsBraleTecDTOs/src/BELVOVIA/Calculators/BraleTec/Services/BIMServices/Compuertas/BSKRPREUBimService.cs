/*
 * Produces the BIM XML export for BSKRPREU dampers from a chosen data point. Setting dPoint clears
 * the previous long description, records the point's Type as the code, and loads geometry lines
 * from a file name built from selected code segments. CreateExport selects limits whose Type
 * contains fragments of the order code and turns each into eight airflows. It then runs a new
 * clsBSKRPREU calculator per airflow, gathers the returned pressure-loss and sound rows into a
 * data array, and serializes the result. All of this reads the stored point, so dPoint has to be
 * assigned first.
 */
namespace BELVOVIA.Calculators.BraleTec.Services.BIMServices.Compuertas
{
    using global::BELVOVIA.Calculators.BraleTec.DTOs.AttributesDTOs;
    using global::BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs;
    using global::BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs;
    using global::BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs;
    using global::BELVOVIA.Calculators.BraleTec.DTOs.ExportsDTOs;
    using global::BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs;
    using global::BELVOVIA.Calculators.BraleTec.DTOs.OutcomesDTOs;
    using global::BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs;
    using global::BELVOVIA.Calculators.BraleTec.DTOs.SettingsDTOs;
    using global::BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs;
    using global::BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs;
    using BELVOVIA.Calculators.SoldeVo.Compuertas;
    using System;
    using System.Collections.Generic;
    using System.IO;
    using System.Linq;
    using System.Text;
    using System.Xml.Serialization;


    public class BSKRPREUBimService : BimService<BSKRPREULimitDTO, BSKRPREUCalculationDTO, AirUnitsDTO, BSKRPREUDataArrayDTO, BSKRPREUlimitsDTO, BSKRPREUVariableGeoDTO, XParameterDTO, XParametersDTO>, IBSKRPREUBimService
    {
        /// <summary>
        /// A new calculator replaces this one for each airflow in CreateOutComes; only the language
        /// is copied across, from _idioma.
        /// </summary>
        private IBSKRPREU _SoldeVo;
        private string _idioma;

        private BSKRPREUDataPointDTO _dPoint;
        private string _newCode;

        public string idioma
        {
            get => _idioma;
            set
            {
                // Stored here as well so each calculator created later in CreateOutComes gets the
                // same language.
                _idioma = value;
                _SoldeVo.Idioma = value;
            }
        }

        public BSKRPREUDataPointDTO dPoint
        {
            get => _dPoint;
            // Assigning a point clears the description, fixes the code and loads geometry right
            // away. Setting null stores it and then throws on reading Type.
            set
            {
                _dPoint = value;
                // The description is reset only here, not in CreateExport. A second export for the
                // same point, without assigning dPoint again, reuses the description found by the
                // first.
                _longDescription = null;
                _newCode = _dPoint.Type;
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }

        /// <summary>
        /// Hands the name of this model's limits XML to the base class. It creates a calculator up
        /// front so the idioma setter has an instance to write to.
        /// </summary>
        public BSKRPREUBimService() : base("BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Compuertas.BSKRPREULimits.xml")
        {
            _SoldeVo = new clsBSKRPREU();
        }

        /// <summary>
        /// Keeps dash-separated segments 0, 1 and 7, keeps segment 8 only when it equals HAN
        /// (otherwise x), and writes x everywhere else. "A-B-c-d-e-f-g-H-HAN" yields
        /// "A-B-x-x-x-x-x-H-HAN-x-x-x". Fewer than nine segments throws IndexOutOfRangeException.
        /// </summary>
        public override string GEOFileName(string nwCod)
        {
            string[] lista = nwCod.Split('-');

            string origen = lista[8] == "HAN" ? "HAN" : "x";

            string _strCODI = string.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}-{11}",
                                                lista[0], lista[1], "x", "x", "x", "x", "x", lista[7],
                                                origen, "x", "x", "x");

            return string.Format(_RutaGEO + "Compuertas.BSKRPREU.{0}.vdi", _strCODI);
        }

        /// <summary>
        /// Eight airflows from Min to Max in seven equal steps, each rounded to even. Min 200, Max
        /// 900 gives 200, 300 … 900. Min 0, Max 10 gives 0, 1, 3, 4, 6, 7, 9, 10. double.Parse
        /// throws if Min or Max is not numeric in the current culture.
        /// </summary>
        public override IEnumerable<BSKRPREUCalculationDTO> CreateCalculators(BSKRPREULimitDTO Limit)
        {
            double _AirMinimo = double.Parse(Limit.Min);
            double _AirMaximo = double.Parse(Limit.Max);
            var listaDTOs = new List<BSKRPREUCalculationDTO>();

            for (int i = 0; i <= 7; i++)
            {

                listaDTOs.Add(new BSKRPREUCalculationDTO
                {
                    Type = Limit.Type,
                    AirFlow = (int)Math.Round(_AirMinimo + ((_AirMaximo - _AirMinimo) / 7 * i), 0)
                });
            }

            return listaDTOs;
        }

        /// <summary>
        /// Each limit contributes its own eight points in order, so three limits give 24 entries
        /// and an empty sequence gives an empty list.
        /// </summary>
        public override IEnumerable<BSKRPREUCalculationDTO> CreateCalculators(IEnumerable<BSKRPREULimitDTO> Limits)
        {
            var listaDTOs = new List<BSKRPREUCalculationDTO>();

            foreach (var Limit in Limits)
            {
                double _AirMinimo = double.Parse(Limit.Min);
                double _AirMaximo = double.Parse(Limit.Max);


                for (int j = 0; j <= 7; j++)
                {

                    listaDTOs.Add(new BSKRPREUCalculationDTO
                    {
                        Type = Limit.Type,
                        AirFlow = (int)Math.Round(_AirMinimo + ((_AirMaximo - _AirMinimo) / 7 * j), 0)
                    });
                }
            }
            return listaDTOs;
        }

        /// <summary>
        /// Minimum and maximum airflow are read from the full input first, so an empty input throws
        /// InvalidOperationException before any calculation runs. Every returned row is appended
        /// under the one setting named 100.
        /// </summary>
        public override BSKRPREUDataArrayDTO CreateOutComes(IEnumerable<BSKRPREUCalculationDTO> Calculations)
        {
            BSKRPREUDataArrayDTO dataArray = new BSKRPREUDataArrayDTO
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new AirUnitsDTO(),
                airflowMinMax = string.Format("{0};{1}", Calculations.Min(cal => cal.AirFlow), Calculations.Max(cal => cal.AirFlow)),
                Settings = new List<BSKRPREUSettingDTO>
                { new BSKRPREUSettingDTO() {
                    name = "100"
                   ,OutComes = new List< BSKRPREUOutcomeDTO>() }
            }.ToArray()
            };

            foreach (var cal in Calculations)
            {
                _SoldeVo = new clsBSKRPREU();
                _SoldeVo.Idioma = _idioma;
                _SoldeVo.Modelo = "BSKRPREU";
                _SoldeVo.VZU = cal.AirFlow;
                _SoldeVo.VS = 0;
                _SoldeVo.AP = 0;
                _SoldeVo.Lwa = 0;
                // Only an ASG value of exactly "ASG" becomes SI; any other value becomes an empty
                // string.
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


                // Called in this order once every input is assigned; getBSKRPREU is read only
                // after both.
                _SoldeVo.Iniciame();
                _SoldeVo.misModelos();

                foreach (var item in _SoldeVo.getBSKRPREU)
                {
                    // Keeps the first non-empty TEXTO seen since the description was last cleared
                    // by the dPoint setter.
                    if (string.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = item.TEXTO;
                    }
                    dataArray.Settings[0].OutComes.Add(new BSKRPREUOutcomeDTO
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
            // Any exception inside, such as no point set, a short code or no matching limits,
            // surfaces as an Exception with message BIM.
            try
            {
                // The initializer assigns dataArray before longDescription, so the description set
                // during CreateOutComes is already available. Limits match on characters 0–7, a
                // dash and characters 11–13 of the order code; a code under 14 characters throws
                // in Substring.
                var export = new BSKRPREUExportDTO()
                {
                    orderCode = nwCod,
                    attributes = new List<BSKRPREUAttributeDTO>()
                                    { new BSKRPREUAttributeDTO{name = "airFlow",value = dPoint.AirFlow.ToString(),unit = "15001"},
                                    new BSKRPREUAttributeDTO{name = "pressureDiff",value = dPoint.PressureLoss.ToString(),unit = "19001"},
                                    new BSKRPREUAttributeDTO{name = "soundLevel",value = dPoint.SoundLevel.ToString(),unit = "25002"}
                                    }.ToList(),

                    lineasBIM = _GEOLines,

                    dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => x.Type.Contains(nwCod.Substring(0, 8) + "-" + nwCod.Substring(11, 3))))),

                    longDescription = _longDescription,
                };

                // The component type is written only under the Trimble flag.
                if (withBIMTrimble)
                {
                    export.componentType = "fireDamper";
                }

                export.cadGeometryVariables = new List<BSKRPREUVariableGeoDTO>()
                                        { new BSKRPREUVariableGeoDTO{name = "NW", value = _dPoint.NW.ToString()},
                                        new BSKRPREUVariableGeoDTO{name = "L", value = _dPoint.L.ToString()},
                                        }.ToList();

                // The export is serialized to UTF-8 XML in memory, and the full buffer is decoded
                // into the returned text.
                using (MemoryStream ms = new MemoryStream())
                using (StreamWriter sw = new StreamWriter(ms, Encoding.UTF8))
                {
                    XmlSerializer xmlSerializer = new XmlSerializer(typeof(BSKRPREUExportDTO));
                    xmlSerializer.Serialize(sw, export);
                    ms.Position = 0; result = Encoding.UTF8.GetString(ms.ToArray());
                }
            }
            catch (Exception) { throw new Exception("BIM"); }
            return result;
        }
    }
}
