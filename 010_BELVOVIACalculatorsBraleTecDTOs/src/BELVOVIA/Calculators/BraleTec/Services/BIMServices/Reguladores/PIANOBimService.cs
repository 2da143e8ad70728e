/*
 * Produces an XML BIM export for a PIANO regulator described by a dash-separated type code with at
 * least twelve segments. Setting dPoint splits that code, reloads four parameter tables and the
 * general parameter list, picks one entry from each table by composite keys built from code
 * segments, and loads the geometry lines named by GEOFileName. CreateExport then combines
 * data-point attributes, those geometry lines, the selected table values and a performance table.
 * The table comes from CreateCalculators, which spreads eight airflows across each matching limit,
 * and from CreateOutComes, which runs each airflow through a fresh clsPIANOnew instance. dPoint
 * must therefore be set before CreateOutComes or CreateExport, and idioma should be set before
 * computing so each instance gets the language.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.Xml.Serialization;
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

namespace BELVOVIA.Calculators.BraleTec.Services.BIMServices.Reguladores
{
    public class PIANOBimService:BimService<PIANOLimitDTO,PIANOCalculationDTO,AirUnitsDTO,PIANODataArrayDTO,PIANOlimitsDTO,PIANOVariableGeoDTO,PIANOParameterDTO,PIANOParametersDTO>,IPIANOBimService
    {
        #region Atributos
        /// <summary>
        /// Calculation object. CreateOutComes replaces it for every calculation, so only _idioma
        /// carries a setting into each run.
        /// </summary>
        private IPIANOnew _SLdlPIANO;
        private string _idioma;
        public string idioma
        {
            get => _idioma;
            // Keeps the language in _idioma as well as on the current calculation object, because
            // CreateOutComes builds new objects and copies the language from _idioma.
            set
            {
                _idioma = value;
                _SLdlPIANO.Idioma = value;
            }
        }
        private PIANODataPointDTO _dPoint;
        public PIANODataPointDTO dPoint
        {
            get => _dPoint;
            // Each assignment rebuilds all dependent state: it reloads the tables from the
            // parameter files and reselects entries, so nothing from the previous data point
            // survives. Any code with fewer than twelve segments makes the indexing below throw.
            set
            {
                _dPoint = value;
                // Cleared so that the next CreateOutComes call captures a description for this
                // data point rather than the previous one.
                _longDescription = null;
                _newCode = _dPoint.Type;
                var t = _dPoint.Type.Split('-');
                var batType = t[2] + "-" + t[11];
                var dimType = t[2] + "-" + t[10];
                // Only the first two characters of segment 5 matter. A value starting with "A0"
                // selects the "A0xx" row, and every other value selects "A1xx".
                var regType = t[1] + "-" + t[2] + "-" + (t[5].ToString().StartsWith("A0") ? "A0xx" : "A1xx");
                var airType = t[1] + "-" + t[2] + "-" + t[4] + "-" + t[10];
                ChargeBaterias(_RutaPARAMETERS + "Reguladores.Piano.Bateria.xml");
                ChargeDimensiones(_RutaPARAMETERS + "Reguladores.Piano.Dimensiones.xml");
                ChargeRegulaciones(_RutaPARAMETERS + "Reguladores.Piano.Regulacion.xml");
                ChargeSentidosAire(_RutaPARAMETERS + "Reguladores.Piano.SentidoAire.xml");
                // GetOneParametersPiano returns null when no row has the key, and so does the "as"
                // cast. A missing row only surfaces later, when CreateExport reads the field and
                // the failure becomes its generic "BIM" exception.
                _Bateria = GetOneParametersPiano(_Baterias, x => x.Type.Equals(batType)) as PIANOBateriaDTO;
                _Dimension = GetOneParametersPiano(_Dimensiones, x => x.Type.Equals(dimType)) as PIANODimensionDTO;
                _Regulacion = GetOneParametersPiano(_Regulaciones, x => x.Type.Equals(regType)) as PIANORegulacionDTO;
                _SentidoAire = GetOneParametersPiano(_SentidosAire, x => x.Type.Equals(airType)) as PIANOSentidoAireDTO;
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
                ChargeParameters(_RutaPARAMETERS+"Reguladores.PIANOParameters.xml");
                // The key keeps segment 11 only when it is "H0" and otherwise uses "X". Because it
                // is matched with Contains, the key may sit anywhere inside CODE, and the first
                // such entry wins.
                var s = t[2] + "-" + t[4] + "-" + (t[11].Equals("H0")?t[11]:"X");
                _Parameter = GetOneParameters(x => x.CODE.Contains(s));
            }
        }
        /// <summary>
        /// Full type code of the current data point, kept for building the geometry file name.
        /// </summary>
        private string _newCode;
        private PIANOParameterDTO _Parameter;

        /// <summary>
        /// Each table holds all rows read from its XML file. The singular field next to it holds
        /// the row chosen for the current data point, or null.
        /// </summary>
        private IEnumerable<PIANOBateriaDTO> _Baterias;
        private PIANOBateriaDTO _Bateria;
        private IEnumerable<PIANODimensionDTO> _Dimensiones;
        private PIANODimensionDTO _Dimension;
        private IEnumerable<PIANORegulacionDTO> _Regulaciones;
        private PIANORegulacionDTO _Regulacion;
        private IEnumerable<PIANOSentidoAireDTO> _SentidosAire;
        private PIANOSentidoAireDTO _SentidoAire;

        #endregion Atributos
        /// <summary>
        /// Passes the embedded resource name of the PIANO limits file to the base class.
        /// </summary>
        public PIANOBimService():base("BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Reguladores.PIANOLimits.xml")
        {
            _SLdlPIANO = new clsPIANOnew();
        }
        /// <summary>
        /// Keeps segment 0, segment 4, and segment 11 only when it equals "H0", replacing every
        /// other segment with a lowercase "x". For example, "A-B-C-D-E-F-G-H-I-J-K-H0" gives
        /// "A-x-x-x-E-x-x-x-x-x-x-H0.vdi" under _RutaGEO. Codes with fewer than twelve segments
        /// throw.
        /// </summary>
        public override string GEOFileName(string nwCod)
        {
            var l = nwCod.Split('-');
            var f = string.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}-{11}",l[0],"x","x","x",l[4],"x","x","x","x","x","x",l[11].Equals("H0")?l[11]:"x");
            return string.Format(_RutaGEO + "Reguladores.PIANO.{0}.vdi", f);
        }
        /// <summary>
        /// Produces eight calculations from Min to Max inclusive in steps of (Max-Min)/7, rounded
        /// to integers with Math.Round's default to-even rule. Min=100 and Max=800 give 100, 200,
        /// …, 800, while Min=0 and Max=10 give 0, 1, 3, 4, 6, 7, 9, 10. double.Parse uses the
        /// current culture and throws on text it cannot read.
        /// </summary>
        public override IEnumerable<PIANOCalculationDTO> CreateCalculators(PIANOLimitDTO Limit)
        {
            double Min = double.Parse(Limit.Min);
            double Max = double.Parse(Limit.Max);
            List<PIANOCalculationDTO> cals = new List<PIANOCalculationDTO>();
            for (int i = 0; i <= 7; i++)
            {
                cals.Add(new PIANOCalculationDTO()
                {   Type=Limit.Type,
                    AirFlow = (int)Math.Round(Min + (Max - Min) / 7 * i, 0),
                });
            }
            return cals;
        }

        /// <summary>
        /// Same eight-point spread as the single-limit overload, appended limit after limit. The
        /// result holds 8×N calculations in limit order, and no limits gives an empty list.
        /// </summary>
        public override IEnumerable<PIANOCalculationDTO> CreateCalculators(IEnumerable<PIANOLimitDTO> Limits)
        {
            List<PIANOCalculationDTO> cals = new List<PIANOCalculationDTO>();
            foreach (var limit in Limits)
            {
                double Min = double.Parse(limit.Min);
                double Max = double.Parse(limit.Max);
                for (int i = 0; i <= 7; i++)
                {
                    cals.Add(new PIANOCalculationDTO()
                    {
                        Type = limit.Type,
                        AirFlow = (int)Math.Round(Min + (Max - Min) / 7 * i, 0),
                    });
                }
            }
            return cals;
        }

        /// <summary>
        /// Collects every outcome of every calculation into one setting named "100". airflowMinMax
        /// records the smallest and largest input airflows as "min;max". As a side effect it fills
        /// _longDescription, which CreateExport reads afterwards.
        /// </summary>
        public override PIANODataArrayDTO CreateOutComes(IEnumerable<PIANOCalculationDTO> Calculations)
        {
            PIANODataArrayDTO dataArray = new PIANODataArrayDTO()
            {
                airTerminalFunction=_dPoint.AirThrow,
                units =new AirUnitsDTO(),
                airflowMinMax = string.Format("{0};{1}", Calculations.Min(cal => cal.AirFlow), Calculations.Max(cal => cal.AirFlow)),
                Settings=new List<PIANOSettingDTO> { new PIANOSettingDTO () { name = "100", OutComes = new List<PIANOOutcomeDTO>() }}.ToArray(),
            };
            foreach (var cal in Calculations)
            {
                // A new calculation object per airflow keeps results from one run out of the next.
                // The language must be copied again because the setter only reached the previous
                // instance.
                _SLdlPIANO =new clsPIANOnew();
                _SLdlPIANO.Idioma = _idioma;
                _SLdlPIANO.Modelo = "PIANO";
                _SLdlPIANO.Ejecucion = dPoint.Model;
                _SLdlPIANO.NW = int.Parse(cal.NW);
                _SLdlPIANO.Motor = dPoint.Motor;
                _SLdlPIANO.MotorTexto = dPoint.MotorText;
                // Air direction is "Z" when AirThrow mentions "intake" and "A" otherwise.
                _SLdlPIANO.Aire = _dPoint.AirThrow.Contains("intake") ? "Z" : "A";
                _SLdlPIANO.FDS = dPoint.DS;
                _SLdlPIANO.Material = dPoint.Material;
                _SLdlPIANO.Bateria= dPoint.HeatingRegister;
                _SLdlPIANO.Modo = dPoint.Mode;
                _SLdlPIANO.Compuerta = dPoint.DamperPosition;
                _SLdlPIANO.VZU = cal.AirFlow;
                _SLdlPIANO.VZUbis = 0;
                _SLdlPIANO.VS = 0;
                _SLdlPIANO.VSbis = 0;
                _SLdlPIANO.AP = dPoint.PressureLoss;
                _SLdlPIANO.NWX = 0;
                _SLdlPIANO.LwaST =100;
                _SLdlPIANO.LwaAB =100;
                // The temperature, water flow and altitude inputs are only passed when a heating
                // register is present, that is, when the code is anything but "H0".
                _SLdlPIANO.limitesVS= new double[] { 0.7,6.5 };
                if (!dPoint.HeatingRegister.Equals("H0"))
                {
                    _SLdlPIANO.Traum = dPoint.TRAUM;
                    _SLdlPIANO.Tew = dPoint.TEW;
                    _SLdlPIANO.Vw = dPoint.VW;
                    _SLdlPIANO.Altitud = dPoint.Altitud;
                }
                // Iniciame must run before llenaModelos, and both must run before GetPIANOnew is
                // read, because the results come from these two calls.
                _SLdlPIANO.Iniciame();
                _SLdlPIANO.llenaModelos();
                foreach (var outCome in _SLdlPIANO.GetPIANOnew)
                {
                    // Only the first non-empty text is kept; setting dPoint clears it.
                    if (string.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = outCome.TEXTO;
                    }
                    // Each outcome row keeps the input type and airflow and takes pressure loss
                    // and sound level from the calculation result.
                    dataArray.Settings[0].OutComes.Add(new PIANOOutcomeDTO()
                    {
                        Type=cal.Type,
                        AirFlow=cal.AirFlow,
                        PressureLoss=outCome.AP,
                        SoundLevel=outCome.LWAst
                    });
                }
            }
            return dataArray;
        }

        /// <summary>
        /// Builds the export and returns it as a UTF-8 XML string. Any failure, including a null
        /// table row or a short order code, is replaced by an Exception with message "BIM", so the
        /// original details are lost.
        /// </summary>
        public override string CreateExport(string nwCod)
        {
            string r;
            try
            {
                var export = new PIANOExportDTO();
                // The Variabel flag picks the variable or constant regulator type and its matching
                // German short description.
                if (_dPoint.Variabel)
                {
                    export.typeVentilation = "L_VSRV";
                    export.shortDescription = "Volumenstromregler variabel";
                }
                else
                {
                    export.typeVentilation = "L_VSRK";
                    export.shortDescription = "Volumenstromregler konstant";
                }
                export.orderCode = nwCod;
                export.attributes = new List<PIANOAttributeDTO>() {
                    new PIANOAttributeDTO(){name="airFlow",value=dPoint.AirFlow.ToString(),unit="15001"},
                    new PIANOAttributeDTO(){name="pressureDiff",value=dPoint.PressureLoss.ToString(),unit="19001"},
                    new PIANOAttributeDTO(){name="soundLevel",value=dPoint.SoundLevel.ToString(),unit="25002"},
                }.ToList();
                export.lineasBIM = _GEOLines;
                // Limits are chosen by the first five characters of the order code plus "-" and
                // the character at index 8. "ABCDE-FGH…" gives "ABCDE-H", so the code needs at
                // least nine characters. This must run before longDescription is assigned, because
                // CreateOutComes fills _longDescription.
                export.dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => x.Type.Contains(nwCod.Substring(0, 5) + "-" + nwCod.Substring(8, 1)))));
                export.longDescription = _longDescription;
                // The component type is only added when the Trimble BIM flag is on.
                if (withBIMTrimble)
                {
                    export.componentType = "throttle";
                }
                // Every value is turned into text and its commas are replaced by dots, so a
                // culture with a comma decimal separator still yields dot-separated numbers.
                export.cadGeometryVariables = new List<PIANOVariableGeoDTO>() {
                    new PIANOVariableGeoDTO() { name="BH",value=_Bateria.BH.ToString().Replace(",",".")},
                    new PIANOVariableGeoDTO() { name="HH",value=_Bateria.HH.ToString().Replace(",",".")},
                    new PIANOVariableGeoDTO() { name="LH",value=_Bateria.LH.ToString().Replace(",",".")},
                    new PIANOVariableGeoDTO() { name="HA",value=_Bateria.HA.ToString().Replace(",",".")},
                    new PIANOVariableGeoDTO() { name="HB",value=_Bateria.HB.ToString().Replace(",",".")},
                    new PIANOVariableGeoDTO() { name="B",value=_Dimension.B.ToString().Replace(",",".")},
                    new PIANOVariableGeoDTO() { name="H",value=_Dimension.H.ToString().Replace(",",".")},
                    new PIANOVariableGeoDTO() { name="BK",value=_Dimension.BK.ToString().Replace(",",".")},
                    new PIANOVariableGeoDTO() { name="HK",value=_Dimension.HK.ToString().Replace(",",".")},
                    new PIANOVariableGeoDTO() { name="NWS",value=_Dimension.NWS.ToString().Replace(",",".")},
                    new PIANOVariableGeoDTO() { name="NWM",value=_Dimension.NWM.ToString().Replace(",",".")},
                    new PIANOVariableGeoDTO() { name="NWL",value=_Dimension.NWL.ToString().Replace(",",".")},
                    new PIANOVariableGeoDTO() { name="EXTT",value=_Dimension.EXTT.ToString().Replace(",",".")},
                    new PIANOVariableGeoDTO() { name="PPZ",value=_Dimension.PPZ.ToString().Replace(",",".")},
                    new PIANOVariableGeoDTO() { name="DPY",value=_Dimension.DPY.ToString().Replace(",",".")},
                    new PIANOVariableGeoDTO() { name="DPX",value=_Dimension.DPX.ToString().Replace(",",".")},
                    new PIANOVariableGeoDTO() { name="DPZ",value=_Dimension.DPZ.ToString().Replace(",",".")},
                    new PIANOVariableGeoDTO() { name="VDPX",value=_Dimension.VDPX.ToString().Replace(",",".")},
                    new PIANOVariableGeoDTO() { name="PEX",value=_Dimension.PEX.ToString().Replace(",",".")},
                    new PIANOVariableGeoDTO() { name="PAZ",value=_Dimension.PAZ.ToString().Replace(",",".")},
                    new PIANOVariableGeoDTO() { name="RCS",value=_Regulacion.RCS.ToString().Replace(",",".")},
                    new PIANOVariableGeoDTO() { name="RCSC",value=_Regulacion.RCSC.ToString().Replace(",",".")},
                    new PIANOVariableGeoDTO() { name="L",value=_SentidoAire.L.ToString().Replace(",",".")},
                    new PIANOVariableGeoDTO() { name="LR",value=_SentidoAire.LR.ToString().Replace(",",".")},
                    new PIANOVariableGeoDTO() { name="LRZ",value=_SentidoAire.LRZ.ToString().Replace(",",".")},
                    new PIANOVariableGeoDTO() { name="LRA",value=_SentidoAire.LRA.ToString().Replace(",",".")},
                    new PIANOVariableGeoDTO() { name="CSA",value=_SentidoAire.CSA.ToString().Replace(",",".")},
                    new PIANOVariableGeoDTO() { name="PPX",value=_SentidoAire.PPX.ToString().Replace(",",".")},
                    new PIANOVariableGeoDTO() { name="VPPX",value=_SentidoAire.VPPX.ToString().Replace(",",".")},
                    new PIANOVariableGeoDTO() { name="LXA",value=_SentidoAire.LXA.ToString().Replace(",",".")},
                    new PIANOVariableGeoDTO() { name="LXB",value=_SentidoAire.LXB.ToString().Replace(",",".")},
                    new PIANOVariableGeoDTO() { name="LYA",value=_SentidoAire.LYA.ToString().Replace(",",".")},
                    new PIANOVariableGeoDTO() { name="LYB",value=_SentidoAire.LYB.ToString().Replace(",",".")},
                    new PIANOVariableGeoDTO() { name="PYA",value=_SentidoAire.PYA.ToString().Replace(",",".")},
                    new PIANOVariableGeoDTO() { name="PYB",value=_SentidoAire.PYB.ToString().Replace(",",".")},
                    new PIANOVariableGeoDTO() { name="VXA",value=_SentidoAire.VXA.ToString().Replace(",",".")},
                    new PIANOVariableGeoDTO() { name="VXB",value=_SentidoAire.VXB.ToString().Replace(",",".")},
                    new PIANOVariableGeoDTO() { name="PTX",value=_SentidoAire.PTX.ToString().Replace(",",".")},
                    new PIANOVariableGeoDTO() { name="PTZ",value=_SentidoAire.PTZ.ToString().Replace(",",".")},
                    new PIANOVariableGeoDTO() { name="CTX",value=_SentidoAire.CTX.ToString().Replace(",",".")},
                    new PIANOVariableGeoDTO() { name="CTZ",value=_SentidoAire.CTZ.ToString().Replace(",",".")},
                    new PIANOVariableGeoDTO() { name="DPTX",value=_SentidoAire.DPTX.ToString().Replace(",",".")},
                    new PIANOVariableGeoDTO() { name="LCTX",value=_SentidoAire.LCTX.ToString().Replace(",",".")},
                    new PIANOVariableGeoDTO() { name="DCCX",value=_SentidoAire.DCCX.ToString().Replace(",",".")},
                    new PIANOVariableGeoDTO() { name="RPR",value=_SentidoAire.RPR.ToString().Replace(",",".")},
                    new PIANOVariableGeoDTO() { name="PPTX",value=_SentidoAire.PPTX.ToString().Replace(",",".")},
                }.ToList();
                using (var s = new System.IO.MemoryStream())
                {
                    using (var o = new System.IO.StreamWriter(s, System.Text.Encoding.UTF8))
                    {
                        // Serializes through a UTF-8 StreamWriter into memory, then decodes the
                        // buffer bytes back into a string.
                        var ax = new XmlSerializer(typeof(PIANOExportDTO));
                        ax.Serialize(o, export);
                        s.Position = 0;
                        r = Encoding.UTF8.GetString(s.ToArray());
                    }
                }
            }
            catch (Exception)
            {
                throw new Exception("BIM");
            }
            return r;
        }

        /// <summary>
        /// Each loader reads its file through the parameters service and deserializes the wrapper
        /// type. It keeps only ParametersList, which replaces the previous table each time dPoint
        /// is set.
        /// </summary>
        protected void ChargeBaterias(string ParametersFile)
        {
            using (var rest = new System.IO.StreamReader(_ParametersService.loadParameters(ParametersFile)))
            {
                var s = new XmlSerializer(typeof(PIANOBateriasDTO));
                _Baterias = (s.Deserialize(rest) as PIANOBateriasDTO).ParametersList;
            }
        }
        protected void ChargeDimensiones(string ParametersFile)
        {
            using (var rest = new System.IO.StreamReader(_ParametersService.loadParameters(ParametersFile)))
            {
                var s = new XmlSerializer(typeof(PIANODimensionesDTO));
                _Dimensiones = (s.Deserialize(rest) as PIANODimensionesDTO).ParametersList;
            }
        }
        protected void ChargeRegulaciones(string ParametersFile)
        {
            using (var rest = new System.IO.StreamReader(_ParametersService.loadParameters(ParametersFile)))
            {
                var s = new XmlSerializer(typeof(PIANORegulacionesDTO));
                _Regulaciones = (s.Deserialize(rest) as PIANORegulacionesDTO).ParametersList;
            }
        }
        protected void ChargeSentidosAire(string ParametersFile)
        {
            using (var rest = new System.IO.StreamReader(_ParametersService.loadParameters(ParametersFile)))
            {
                var s = new XmlSerializer(typeof(PIANOSentidosAireDTO));
                _SentidosAire = (s.Deserialize(rest) as PIANOSentidosAireDTO).ParametersList;
            }
        }

        /// <summary>
        /// Returns the first entry the filter accepts, or null if none does. The table types are
        /// passed in as ParameterDTO sequences, so the filter can only read base members such as
        /// Type.
        /// </summary>
        public ParameterDTO GetOneParametersPiano(IEnumerable<ParameterDTO> ParametersList, Func<ParameterDTO, bool> filter)
        {
            return ParametersList.FirstOrDefault(filter);
        }
    }
}
