/*
 * Produces a BIM export for a VQEX flow regulator as an XML string. Assigning dPoint selects the
 * product, reloads its geometry lines from a .vdi file named by GEOFileName and clears the cached
 * long description. CreateExport selects limits by a key cut from the order code, turns each limit
 * into eight sampled airflows, and computes pressure loss and sound level for each through a new
 * ClsVQEX configured from the data point and the calculation's B and H. The combined VQEXExportDTO
 * is then serialized. dPoint has to be assigned before CreateOutComes or CreateExport, and idioma
 * before them if the engine text should use that language.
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
    public class VQEXBimService : BimService<VQEXLimitDTO, VQEXCalculationDTO, AirUnitsDTO, VQEXDataArrayDTO, VQEXlimitsDTO, VQEXVariableGeoDTO, XParameterDTO, XParametersDTO>, IVQEXBimService
    {
        #region Attributes
        /// <summary>
        /// Engine instance; CreateOutComes creates a new one per airflow, so afterwards it is the
        /// last one used.
        /// </summary>
        private IVQEX _SLdlVQEX;
        private string _idioma;
        /// <summary>
        /// Current data point; CreateOutComes and CreateExport both need it non-null.
        /// </summary>
        private VQEXDataPointDTO _dPoint;
        private string _newCode;
        #endregion

        #region Constructors / Destructors
        /// <summary>
        /// The base constructor is handed the resource name of the VQEX limits XML.
        /// </summary>
        public VQEXBimService() : base("BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Reguladores.VQEXLimits.xml")
        {
            _SLdlVQEX = new ClsVQEX();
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
                // Each engine built in CreateOutComes also gets _idioma, so the language is not
                // lost when the engine is replaced.
                _SLdlVQEX.Idioma = value;
            }
        }

        public VQEXDataPointDTO dPoint
        {
            get
            {
                return _dPoint;
            }
            set
            {
                _dPoint = value;
                // Reset so the long description is taken afresh from the next CreateOutComes for
                // this product.
                _longDescription = null;
                // Assigning null throws here, with _dPoint already set to null.
                _newCode = _dPoint.Type;
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }
        #endregion

        #region Methods
        public override string GEOFileName(string nwCod)
        {
            // At least ten segments are required or IndexOutOfRangeException is thrown. Only
            // segments 0 and 9 survive; every other position, including an eleventh that is always
            // appended, is "x". For example, "A-B-C-D-E-F-G-H-I-J-K" gives _RutaGEO +
            // "Reguladores.VQEX.A-x-x-x-x-x-x-x-x-J-x.vdi".
            string[] d = nwCod.Split('-');
            var newCode = String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}", d[0], "x", "x", "x", "x", "x", "x", "x", "x", d[9], "x");

            return String.Format(_RutaGEO + "Reguladores.VQEX.{0}.vdi", newCode);
            
        }

        public override IEnumerable<VQEXCalculationDTO> CreateCalculators(VQEXLimitDTO Limit)
        {
            // Parsed with the current culture, so the limits' decimal separator has to match it.
            double qMin = double.Parse(Limit.Min);
            double qMax = double.Parse(Limit.Max);
            List<VQEXCalculationDTO> calculators = new List<VQEXCalculationDTO>();
            // Eight points from Min to Max inclusive in steps of (Max − Min) / 7, rounded half to
            // even. Min 100 and Max 800 give 100, 200, …, 800. Min 50 and Max 53 give 50, 50, 51,
            // 51, 52, 52, 53, 53, so narrow ranges repeat airflows.
            for (int i = 0; i <= 7; i++)
            {
                calculators.Add(
                    new VQEXCalculationDTO
                    {
                        Type = Limit.Type,
                        AirFlow = (int)Math.Round(qMin + (qMax - qMin) / 7 * i, 0)
                    }
                    );
            }
            return calculators;
        }

        public override IEnumerable<VQEXCalculationDTO> CreateCalculators(IEnumerable<VQEXLimitDTO> Limits)
        {
            // Appends eight sampled airflows per limit in input order; no limits means an empty
            // list.
            List<VQEXCalculationDTO> calculators = new List<VQEXCalculationDTO>();
            foreach (VQEXLimitDTO Limit in Limits)
            {
                double qMin = double.Parse(Limit.Min);
                double qMax = double.Parse(Limit.Max);
                for (int i = 0; i <= 7; i++)
                {
                    calculators.Add(
                        new VQEXCalculationDTO
                        {
                            Type = Limit.Type,
                            AirFlow = (int)Math.Round(qMin + (qMax - qMin) / 7 * i, 0)
                        });
                }
            }
            return calculators;
        }

        public override VQEXDataArrayDTO CreateOutComes(IEnumerable<VQEXCalculationDTO> Calculations)
        {
            // Calculations is enumerated for Min, Max and the loop, so a lazy source runs three
            // times. airflowMinMax takes the form "min;max".
            VQEXDataArrayDTO dataArray = new VQEXDataArrayDTO()
            {
                airTerminalFunction = _dPoint.AirThrow,
                airflowMinMax = String.Format("{0};{1}",
                            Calculations.Min(cal => cal.AirFlow), Calculations.Max(cal => cal.AirFlow)),
                units = new AirUnitsDTO(),
                Settings = new List<VQEXSettingDTO>
                {
                    new VQEXSettingDTO
                    {
                        // One setting holds the outcomes of all calculations.
                        name = "100",
                        OutComes = new List<VQEXOutcomeDTO>()
                    }
                }.ToArray()
            };
            foreach (VQEXCalculationDTO cal in Calculations)
            {
                // A fresh engine per airflow prevents results or inputs from one run leaking into
                // the next. VZU, Base and Altura vary per calculation; the rest is fixed or taken
                // from dPoint.
                _SLdlVQEX = new ClsVQEX();
                _SLdlVQEX.Idioma = _idioma;
                _SLdlVQEX.Modelo = "VQEX";
                _SLdlVQEX.Ejecucion = "HU";
                _SLdlVQEX.Motor = dPoint.Motor;
                _SLdlVQEX.MotorTexto = dPoint.MotorText;
                _SLdlVQEX.Modo = dPoint.Mode;
                _SLdlVQEX.Compuerta = dPoint.Damper;
                _SLdlVQEX.DS = dPoint.DS;
                _SLdlVQEX.Material = dPoint.Material;
                _SLdlVQEX.ZSQ = "";
                _SLdlVQEX.VZU = cal.AirFlow;
                _SLdlVQEX.VS = 0.0;
                _SLdlVQEX.VZUbis = 0;
                _SLdlVQEX.VSbis = 0.0;
                _SLdlVQEX.AP = dPoint.PressureLoss;
                // cal.B and cal.H must be integer strings; null or non-numeric values throw here.
                _SLdlVQEX.Base = int.Parse(cal.B);
                _SLdlVQEX.Altura = int.Parse(cal.H);
                _SLdlVQEX.BaseX = 0;
                _SLdlVQEX.AlturaX = 0;
                _SLdlVQEX.LwaST = 100;
                _SLdlVQEX.LwaAB = 100;
                _SLdlVQEX.limitesVS = new int[] { 1, 13 };
                // The engine's results in GetVQEX are read only after every input is set and
                // Iniciame then llenaModelos have run.
                _SLdlVQEX.Iniciame();
                _SLdlVQEX.llenaModelos();
                // One outcome per returned row, so an airflow may yield several outcomes or none.
                // AP and LWAst come from the row; type and airflow come from the calculation.
                foreach (objVQEX x in _SLdlVQEX.GetVQEX)
                {
                    // The first non-empty text is kept until dPoint is set again.
                    if (String.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = x.TEXTO;
                    }
                    dataArray.Settings[0].OutComes.Add(new VQEXOutcomeDTO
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

        public override string CreateExport(string nwCod)
        {
            string xml;
            try
            {
                VQEXExportDTO exportVQEX = new VQEXExportDTO();
                if (_dPoint.Variabel)
                {
                    exportVQEX.typeVentilation = "L_VSRV";
                    exportVQEX.shortDescription = "Volumenstromregler variabel";
                }
                else
                {
                    exportVQEX.typeVentilation = "L_VSRK";
                    exportVQEX.shortDescription = "Volumenstromregler konstant";
                }
                exportVQEX.orderCode = nwCod;
                // Attributes reflect the data point's AirFlow, PressureLoss and SoundLevel,
                // independent of the sampled outcomes.
                exportVQEX.attributes = new List<VQEXAttributeDTO> {
                                new VQEXAttributeDTO
                                {
                                    name = "airFlow",
                                    value = dPoint.AirFlow.ToString(),
                                    unit = "15001"
                                },
                                new VQEXAttributeDTO
                                {
                                    name = "pressureDiff",
                                    value = dPoint.PressureLoss.ToString(),
                                    unit = "19001"
                                },
                                new VQEXAttributeDTO
                                {
                                    name = "soundLevel",
                                    value = dPoint.SoundLevel.ToString(),
                                    unit = "25002"
                                }
                            };
                exportVQEX.lineasBIM = _GEOLines;
                // The limit key is the model and B-H of the order code (characters 0–3 and 7–16, as
                // for VRAQ), so nwCod must be at least 17 characters long. Every limit whose Type
                // contains that key is sampled.
                exportVQEX.dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => x.Type.Contains(nwCod.Substring(0, 4) + nwCod.Substring(7, 10)))));
                // Must follow the CreateOutComes call above, which is what sets _longDescription.
                exportVQEX.longDescription = _longDescription;
                if (withBIMTrimble)
                {
                    // componentType is only set when the base flag withBIMTrimble is on.
                    exportVQEX.componentType = "throttle";
                }
                // Geometry variables carry the data point's B and H as strings.
                exportVQEX.cadGeometryVariables = new List<VQEXVariableGeoDTO> {
                                    new VQEXVariableGeoDTO
                                    {
                                        name = "B",
                                        value = _dPoint.B.ToString()
                                    },
                                    new VQEXVariableGeoDTO
                                    {
                                        name = "H",
                                        value = _dPoint.H.ToString()
                                    }
                                };

                // Serialized through a UTF-8 StreamWriter into memory and decoded back into a
                // string, so the XML declaration names utf-8.
                using (var memoryStream = new MemoryStream())
                using (var writer = new StreamWriter(memoryStream, Encoding.UTF8))
                {
                    XmlSerializer serializer = new XmlSerializer(typeof(VQEXExportDTO));
                    serializer.Serialize(writer, exportVQEX);
                    memoryStream.Position = 0;
                    xml = Encoding.UTF8.GetString(memoryStream.ToArray());
                }
            }
            catch (Exception)
            {
                // Every failure, such as an unset dPoint or an nwCod too short for the substrings,
                // becomes an Exception with message "BIM" and no inner exception.
                throw new Exception("BIM");
            }
            return xml;
        }
        #endregion
    }
}
