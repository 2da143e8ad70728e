/*
 * Turns a VAQS data point into a BIM export returned as an XML string. Setting dPoint stores the
 * point, clears the cached long description and loads the geometry lines that GEOFileName picks
 * from the point's code. dPoint, and idioma for the calculator's language, must therefore be set
 * before CreateExport. CreateExport selects the limits that match the order code and spreads each
 * one over eight air flows with CreateCalculators. It then runs a ClsVAQS calculator per flow in
 * CreateOutComes and serializes the attributes, geometry, curves and B/H variables. The calculator
 * field and the long description are shared state that these calls overwrite.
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
using ZenvaLio.Reguladores;
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.Services.BIMServices.Reguladores
{
    /// <summary>
    /// Rectangular VAV regulator of part 029 (ClsVAQS), exported as the VQEX service does: its code
    /// has the same layout (model, execution, B, H, material, motor, mode, flows, DS, damper).
    /// </summary>
    public class VAQSBimService : BimService<VAQSLimitDTO, VAQSCalculationDTO, AirUnitsDTO, VAQSDataArrayDTO, VAQSlimitsDTO, VAQSVariableGeoDTO, XParameterDTO, XParametersDTO>
    {
        #region Attributes
        /// <summary>
        /// The constructor creates this calculator so the idioma setter has an instance to pass the
        /// language to. CreateOutComes replaces it with a new one for every air flow.
        /// </summary>
        private IVAQS _SLdlVAQS;
        private string _idioma;
        private VAQSDataPointDTO _dPoint;
        /// <summary>
        /// The data point's Type. CreateOutComes takes the execution from its second dash-separated
        /// part, so the execution comes from the point, not from the code passed to CreateExport.
        /// </summary>
        private string _newCode;
        #endregion

        #region Constructors / Destructors
        /// <summary>
        /// The base receives the name of the VAQS limits XML that GetBySpecLimit later searches.
        /// </summary>
        public VAQSBimService() : base("BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Reguladores.VAQSLimits.xml")
        {
            _SLdlVAQS = new ClsVAQS();
        }
        #endregion

        #region Properties
        public string idioma
        {
            get
            {
                return _idioma;
            }
            set
            {
                _idioma = value;
                // The language also goes to the current calculator, but CreateOutComes sets it
                // again from _idioma on each new instance.
                _SLdlVAQS.Idioma = value;
            }
        }

        public VAQSDataPointDTO dPoint
        {
            get
            {
                return _dPoint;
            }
            set
            {
                _dPoint = value;
                _longDescription = null;
                _newCode = _dPoint.Type;
                // GEOFileName splits this code and indexes part 9. A Type with fewer than ten
                // parts therefore throws here in the setter, outside CreateExport's catch, and is
                // not turned into a "BIM" exception.
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }
        #endregion

        #region Methods
        /// <summary>
        /// Only segments 0 and 9 of the code are kept, and the rest become "x". The code needs at
        /// least ten dash-separated parts, otherwise d[9] throws.
        /// </summary>
        public override string GEOFileName(string nwCod)
        {
            string[] d = nwCod.Split('-');
            // For a code A-B-C-D-E-F-G-H-I-J-K the file name becomes
            // Reguladores.VAQS.A-x-x-x-x-x-x-x-x-J-x.vdi under _RutaGEO. Every code that agrees in
            // parts 0 and 9 therefore shares one geometry file, and any parts after K are ignored.
            var newCode = String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}", d[0], "x", "x", "x", "x", "x", "x", "x", "x", d[9], "x");

            return String.Format(_RutaGEO + "Reguladores.VAQS.{0}.vdi", newCode);
            
        }

        /// <summary>
        /// Spreads one limit over eight evenly spaced air flows from Min to Max inclusive, each
        /// rounded to a whole number. For example, Min "0" and Max "100" give 0, 14, 29, 43, 57,
        /// 71, 86 and 100. Min and Max are parsed with the current culture's number format. When
        /// they are equal, all eight flows are the same.
        /// </summary>
        public override IEnumerable<VAQSCalculationDTO> CreateCalculators(VAQSLimitDTO Limit)
        {
            double qMin = double.Parse(Limit.Min);
            double qMax = double.Parse(Limit.Max);
            List<VAQSCalculationDTO> calculators = new List<VAQSCalculationDTO>();
            for (int i = 0; i <= 7; i++)
            {
                calculators.Add(
                    new VAQSCalculationDTO
                    {
                        Type = Limit.Type,
                        AirFlow = (int)Math.Round(qMin + (qMax - qMin) / 7 * i, 0)
                    }
                    );
            }
            return calculators;
        }

        /// <summary>
        /// With n limits this gives 8·n calculations. An empty input gives an empty list.
        /// </summary>
        public override IEnumerable<VAQSCalculationDTO> CreateCalculators(IEnumerable<VAQSLimitDTO> Limits)
        {
            // Uses the same eight-step spacing as the single-limit overload, limit by limit. The
            // flows of each limit follow those of the limit before it, in the order Limits yields
            // them.
            List<VAQSCalculationDTO> calculators = new List<VAQSCalculationDTO>();
            foreach (VAQSLimitDTO Limit in Limits)
            {
                double qMin = double.Parse(Limit.Min);
                double qMax = double.Parse(Limit.Max);
                for (int i = 0; i <= 7; i++)
                {
                    calculators.Add(
                        new VAQSCalculationDTO
                        {
                            Type = Limit.Type,
                            AirFlow = (int)Math.Round(qMin + (qMax - qMin) / 7 * i, 0)
                        });
                }
            }
            return calculators;
        }

        /// <summary>
        /// A new calculator is made for each airflow, and every model it returns becomes a row
        /// under setting "100". An empty Calculations makes Min/Max throw.
        /// </summary>
        public override VAQSDataArrayDTO CreateOutComes(IEnumerable<VAQSCalculationDTO> Calculations)
        {
            // The min and max span every calculation of every limit. For example, limits 0–100 and
            // 50–400 give "0;400".
            VAQSDataArrayDTO dataArray = new VAQSDataArrayDTO()
            {
                airTerminalFunction = _dPoint.AirThrow,
                airflowMinMax = String.Format("{0};{1}",
                            Calculations.Min(cal => cal.AirFlow), Calculations.Max(cal => cal.AirFlow)),
                units = new AirUnitsDTO(),
                Settings = new List<VAQSSettingDTO>
                {
                    new VAQSSettingDTO
                    {
                        // Only this one setting exists, and every outcome row below is added to
                        // Settings[0].
                        name = "100",
                        OutComes = new List<VAQSOutcomeDTO>()
                    }
                }.ToArray()
            };
            foreach (VAQSCalculationDTO cal in Calculations)
            {
                // Each air flow gets a new calculator, which replaces the instance the constructor
                // built along with any language idioma gave it. That is why Idioma is set again on
                // the next line.
                _SLdlVAQS = new ClsVAQS();
                _SLdlVAQS.Idioma = _idioma;
                _SLdlVAQS.Modelo = "VAQS";
                // Only VZU changes between runs. The other inputs come from the data point, the
                // execution from its code. The secondary flow, speed and extra-size values are zeroed.
                _SLdlVAQS.Ejecucion = _newCode.Split('-')[1];
                _SLdlVAQS.Motor = dPoint.Motor;
                _SLdlVAQS.MotorTexto = dPoint.MotorText;
                _SLdlVAQS.Modo = dPoint.Mode;
                _SLdlVAQS.Compuerta = dPoint.Damper;
                _SLdlVAQS.DS = dPoint.DS;
                _SLdlVAQS.Material = dPoint.Material;
                _SLdlVAQS.ZSQ = "";
                _SLdlVAQS.VZU = cal.AirFlow;
                _SLdlVAQS.VS = 0.0;
                _SLdlVAQS.VZUbis = 0;
                _SLdlVAQS.VSbis = 0.0;
                _SLdlVAQS.AP = dPoint.PressureLoss;
                // Base and height come from each calculation's B and H strings, so both must parse
                // as ints.
                _SLdlVAQS.Base = int.Parse(cal.B);
                _SLdlVAQS.Altura = int.Parse(cal.H);
                _SLdlVAQS.BaseX = 0;
                _SLdlVAQS.AlturaX = 0;
                _SLdlVAQS.LwaST = 100;
                _SLdlVAQS.LwaAB = 100;
                _SLdlVAQS.limitesVS = new int[] { 1, 13 };
                // GetVAQS is read only after Iniciame and then llenaModelos have run on the inputs
                // set above.
                _SLdlVAQS.Iniciame();
                _SLdlVAQS.llenaModelos();
                // The calculator may return several models for one air flow. Each model adds its
                // own row carrying the calculation's Type and air flow, so an air flow can produce
                // several rows or none.
                foreach (objVAQS x in _SLdlVAQS.GetVAQS)
                {
                    // The first non-empty text is kept until dPoint is set again.
                    if (String.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = x.TEXTO;
                    }
                    dataArray.Settings[0].OutComes.Add(new VAQSOutcomeDTO
                    {
                        Type = cal.Type,
                        AirFlow = cal.AirFlow,
                        PressureLoss = x.AP,
                        SoundLevel = x.LWAst
                    });
                }
            }
            return dataArray;
        }

        /// <summary>
        /// Every failure inside the try, from number parsing, limit lookup, calculation or
        /// serialization, is replaced by an exception whose message is "BIM", and the original
        /// exception is not kept. The attributes and geometry variables come from dPoint; nwCod
        /// supplies only the order code and the limit key.
        /// </summary>
        public override string CreateExport(string nwCod)
        {
            string xml;
            try
            {
                VAQSExportDTO exportVAQS = new VAQSExportDTO();
                // Variabel selects the variable or constant ventilation type together with its
                // short description. No other part of this export reads it.
                if (_dPoint.Variabel)
                {
                    exportVAQS.typeVentilation = "L_VSRV";
                    exportVAQS.shortDescription = "Volumenstromregler variabel";
                }
                else
                {
                    exportVAQS.typeVentilation = "L_VSRK";
                    exportVAQS.shortDescription = "Volumenstromregler konstant";
                }
                exportVAQS.orderCode = nwCod;
                // The three values are the data point's own numbers, turned to text by ToString
                // with the current culture. Each attribute has a fixed unit string.
                exportVAQS.attributes = new List<VAQSAttributeDTO> {
                                new VAQSAttributeDTO
                                {
                                    name = "airFlow",
                                    value = dPoint.AirFlow.ToString(),
                                    unit = "15001"
                                },
                                new VAQSAttributeDTO
                                {
                                    name = "pressureDiff",
                                    value = dPoint.PressureLoss.ToString(),
                                    unit = "19001"
                                },
                                new VAQSAttributeDTO
                                {
                                    name = "soundLevel",
                                    value = dPoint.SoundLevel.ToString(),
                                    unit = "25002"
                                }
                            };
                exportVAQS.lineasBIM = _GEOLines;
                // The limit key is the model and B-H of the order code (its parts 0, 2 and 3: the
                // VAQS execution has one letter or two).
                var d = nwCod.Split('-');
                // For example, an order code VAQS-xx-400-200-... gives the key "VAQS-400-200".
                // Every limit whose TYP contains that text is used, and their calculations form
                // one curve set. The code needs at least four parts, otherwise d[3] throws, and a
                // key that matches no limit fails in CreateOutComes.
                exportVAQS.dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => x.Type.Contains($"{d[0]}-{d[2]}-{d[3]}"))));
                exportVAQS.longDescription = _longDescription;
                if (withBIMTrimble)
                {
                    // componentType is assigned only for Trimble output; otherwise it keeps its
                    // default.
                    exportVAQS.componentType = "throttle";
                }
                // B and H are taken straight from the data point, because this service loads no
                // parameter file.
                exportVAQS.cadGeometryVariables = new List<VAQSVariableGeoDTO> {
                                    new VAQSVariableGeoDTO
                                    {
                                        name = "B",
                                        value = _dPoint.B.ToString()
                                    },
                                    new VAQSVariableGeoDTO
                                    {
                                        name = "H",
                                        value = _dPoint.H.ToString()
                                    }
                                };

                using (var memoryStream = new MemoryStream())
                using (var writer = new StreamWriter(memoryStream, Encoding.UTF8))
                {
                    XmlSerializer serializer = new XmlSerializer(typeof(VAQSExportDTO));
                    serializer.Serialize(writer, exportVAQS);
                    // The XML string is taken from the whole buffer after serialization.
                    memoryStream.Position = 0;
                    xml = Encoding.UTF8.GetString(memoryStream.ToArray());
                }
            }
            catch (Exception)
            {
                throw new Exception("BIM");
            }
            return xml;
        }
        #endregion
    }
}
