/*
 * Produces BIM export XML for one product point of the COMBIDQJ range, with pressure-loss and
 * sound curves computed by an external calculation engine. Setting dPoint is the required first
 * step: it loads the geometry lines, the parameter record and resets the cached description that
 * CreateOutComes fills. CreateExport then narrows the limits to the product and air direction,
 * spreads each limit's airflow range into eight calculation points, runs each through a fresh
 * engine instance, and serializes everything with XmlSerializer into a UTF-8 string.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using System.Xml.Serialization;
using BELVOVIA.Calculators.Enums;
using BELVOVIA.Calculators.BraleTec.DTOs.AccessoriesDTOs;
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
using ZenlaToC.Combi;

namespace BELVOVIA.Calculators.BraleTec.Services.BIMServices.Combis
{
    public class COMBIDQJBimService : BimService<COMBIDQJLimitDTO, COMBIDQJCalculationDTO, AirUnitsDTO, 
        COMBIDQJDataArrayDTO, COMBIDQJlimitsDTO, COMBIDQJVariableGeoDTO, COMBIDQJParameterDTO, COMBIDQJParametersDTO>, ICOMBIDQJBimService
    {
        /// <summary>
        /// Calculation engine; CreateOutComes swaps in a new instance for every calculation point,
        /// so state from one point never carries into the next.
        /// </summary>
        private ICombiDQJ _COMBIDQJ;
        private string _idioma;
        private COMBIDQJDataPointDTO _dPoint;
        private string _newCode;
        private string _newSK;
        private COMBIDQJParameterDTO _Parameter;

        /// <summary>
        /// The language is pushed into the current engine instance here and also kept in _idioma,
        /// because CreateOutComes replaces the engine and must reapply it.
        /// </summary>
        public string idioma { get { return _idioma; }set { _idioma = value; _COMBIDQJ.Idioma = value; } }
        /// <summary>
        /// Must be set before CreateOutComes or CreateExport, which read _dPoint, _GEOLines and
        /// _Parameter. The geometry file name joins Type and Accesory with a dash; the parameter is
        /// the first whose Type contains the first 12 characters of Type, so a Type shorter than 12
        /// characters throws.
        /// </summary>
        public COMBIDQJDataPointDTO dPoint { get { return _dPoint; } set { _dPoint = value; _longDescription = null; _newCode = _dPoint.Type; _newSK = _dPoint.Accesory; _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode + "-" + _newSK)); ChargeParameters(_RutaPARAMETERS + "Combis.COMBIDQJParameters.xml"); _Parameter = GetOneParameters(x => x.Type.Contains(_newCode.Substring(0,12))); } }

        public COMBIDQJBimService() : base("BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Combis.COMBIDQJLimits.xml")
        {
            _COMBIDQJ = new clsCOMBIDQJ();
        }

        public override string GEOFileName(string nwCod)
        {
            // The code needs at least seven dash-separated segments or indexing throws; segments
            // 2, 3, 7 and 8 are replaced with "x", e.g. "a-b-c-d-e-f-g-h" becomes
            // "a-b-x-x-e-f-g-x-x".
            var nwCodSplit = nwCod.Split('-');
            var newCod = string.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}", nwCodSplit[0], nwCodSplit[1], "x", "x", nwCodSplit[4], nwCodSplit[5], nwCodSplit[6], "x", "x");
            return string.Format(_RutaGEO + "Combis.COMBIDQJ.{0}.vdi", newCod);
        }

        public override IEnumerable<COMBIDQJCalculationDTO> CreateCalculators(COMBIDQJLimitDTO Limit)
        {
            // Parsed with the current culture, so the decimal separator in the limits file must
            // match it.
            var Min = double.Parse(Limit.Min);
            var Max = double.Parse(Limit.Max);
            var ret = new List<COMBIDQJCalculationDTO>();
            // Eight evenly spaced points, ends included: Min 100 and Max 450 give steps of 50, so
            // 100, 150, … 450. Each is rounded to the nearest whole airflow.
            for (int i = 0; i <= 7; i++)
            {
                ret.Add(new COMBIDQJCalculationDTO()
                {
                    Type = Limit.Type,
                    AirFlow = (int)Math.Round(Min + (Max - Min) / 7 * i, 0)
                });
            }
            return ret;
        }

        /// <summary>
        /// Same eight-point spread per limit, but here each point also carries the limit's
        /// AIRTHROW, which CreateOutComes reads to choose between supply and extract airflow.
        /// </summary>
        public override IEnumerable<COMBIDQJCalculationDTO> CreateCalculators(IEnumerable<COMBIDQJLimitDTO> Limits)
        {
            var ret = new List<COMBIDQJCalculationDTO>();
            foreach (var item in Limits)
            {
                var Min = double.Parse(item.Min);
                var Max = double.Parse(item.Max);
                for (int i = 0; i <= 7; i++)
                {
                    ret.Add(new COMBIDQJCalculationDTO()
                    {
                        Type = item.Type,
                        Airthrow = item.AIRTHROW,
                        AirFlow = (int)Math.Round(Min + (Max - Min) / 7 * i, 0)
                    });
                }
            }
            return ret;
        }

        public override COMBIDQJDataArrayDTO CreateOutComes(IEnumerable<COMBIDQJCalculationDTO> Calculations)
        {
            // airflowMinMax is "min;max" over all points, e.g. "100;450"; Min and Max throw on an
            // empty Calculations sequence. All outcomes go into the single setting named "100".
            var ret = new COMBIDQJDataArrayDTO()
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new AirUnitsDTO(),
                airflowMinMax = String.Format("{0};{1}", Calculations.Min(cal => cal.AirFlow), Calculations.Max(cal => cal.AirFlow)),
                Settings = new List<COMBIDQJSettingDTO>()
                {
                    new COMBIDQJSettingDTO
                    {
                        name="100",
                        OutComes = new List<COMBIDQJOutcomeDTO>()
                    }
                }.ToArray(),
            };
            foreach (var item in Calculations)
            {
                #region
                // A new engine per point keeps results from earlier points out of this one; the
                // language is set again because the new instance does not have it.
                _COMBIDQJ = new clsCOMBIDQJ();
                _COMBIDQJ.Idioma = _idioma;
                _COMBIDQJ.TIPO = item.Model;
                _COMBIDQJ.NW = int.Parse(item.NW);
                _COMBIDQJ.NWx = 0;
                _COMBIDQJ.Aire = item.Airthrow;
                // The airflow goes to VZU when Airthrow contains "Z", to VAB when it contains "A",
                // and to both if it contains both. The result fields below start at zero before
                // misModelos computes them.
                _COMBIDQJ.VZU = item.Airthrow.Contains("Z") ? item.AirFlow : 0;
                _COMBIDQJ.VAB = item.Airthrow.Contains("A") ? item.AirFlow : 0;
                _COMBIDQJ.APTzu = 0;
                _COMBIDQJ.APTab = 0;
                _COMBIDQJ.LWA = 0;
                _COMBIDQJ.X = 0;
                _COMBIDQJ.Vmax = 0;
                _COMBIDQJ.Atk = 0;
                _COMBIDQJ.Xkr = 0;
                _COMBIDQJ.I = 0;
                _COMBIDQJ.Tv = 0;
                _COMBIDQJ.Lamas = _dPoint.BladesColor;
                _COMBIDQJ.Placa = _dPoint.FaceplateColor;
                _COMBIDQJ.SAKCompuerta = _dPoint.SAKCDamper;
                _COMBIDQJ.SAKJunta = _dPoint.SAKCRubber;
                //Calcular
                _COMBIDQJ.misModelos();
                
                foreach (var calc in _COMBIDQJ.getCOMBIDQJ)
                {
                    // Only the first text returned is kept as the product description, until dPoint
                    // is set again.
                    if (String.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = calc.TEXTO;
                    }
                    // Each engine result becomes one outcome; the pressure loss is APTzu when the
                    // result's AIRE contains "Z", otherwise APTab.
                    ret.Settings[0].OutComes.Add(new COMBIDQJOutcomeDTO()
                    {
                        Type = item.Type,
                        AirFlow = item.AirFlow,
                        PressureLoss = calc.AIRE.Contains("Z") ? calc.APTzu : calc.APTab,
                        SoundLevel = calc.LWA
                    });
                }
                #endregion
            }
            return ret;
        }

        public override string CreateExport(string nwCod)
        {
            string ret;
            try
            {
                var orderList = new COMBIDQJExportDTO();

                #region informacion
                orderList.orderCode = nwCod;
                #endregion

                #region atributos
                orderList.attributes = new List<COMBIDQJAttributeDTO>()
                {
                    new COMBIDQJAttributeDTO { name = "airFlow", value = dPoint.AirFlow.ToString(), unit = "15001" },
                    new COMBIDQJAttributeDTO { name = "pressureDiff", value = dPoint.PressureLoss.ToString(), unit = "19001" },
                    new COMBIDQJAttributeDTO { name = "soundLevel", value = dPoint.SoundLevel.ToString(), unit = "25002" }
                };
                #endregion

                #region lineasBim
                orderList.lineasBIM = _GEOLines;
                #endregion

                #region curvas
                // Keeps limits whose Type contains the first 12 characters of nwCod and whose
                // AIRTHROW is "Z" when dPoint.AirThrow mentions "intake", otherwise "A".
                orderList.dataArray = CreateOutComes(
                    CreateCalculators(
                        GetBySpecLimit(x => x.Type.Contains(nwCod.Substring(0,12)) && 
                                       x.AIRTHROW == (_dPoint.AirThrow.Contains("intake") ? "Z" : "A"))));

                #endregion

                #region description
                // Read only after CreateOutComes has run above, since that call fills
                // _longDescription from the first engine text.
                orderList.longDescription = _longDescription;
                #endregion

                // componentType is left unset unless withBIMTrimble is on.
                if (withBIMTrimble)
                {
                    orderList.componentType = "airOutlet";
                }

                #region accessories
                orderList.accessories = new List<COMBIDQJAccessoryDTO>()
                {
                    new COMBIDQJAccessoryDTO { manufacturer = "BELVOVIA", ordercode = _dPoint.Accesory, shortDescription = "SAKC", longDescription = _dPoint.AccesoryText } ,
                };
                #endregion

                #region variables
                // Geometry variables come from the parameter record picked when dPoint was set.
                orderList.cadGeometryVariables = new List<COMBIDQJVariableGeoDTO>() {
                    new COMBIDQJVariableGeoDTO { name = "NW", value = _Parameter.NW.ToString() },
                    new COMBIDQJVariableGeoDTO { name = "KH", value = _Parameter.KH.ToString() },
                    new COMBIDQJVariableGeoDTO { name = "E", value = _Parameter.E.ToString() },
                    new COMBIDQJVariableGeoDTO { name = "SD", value = _Parameter.SD.ToString() },
                    new COMBIDQJVariableGeoDTO { name = "R", value = _Parameter.R.ToString() },
                };
                #endregion

                // The XML is written into memory, then the stream is rewound and its bytes are
                // decoded as UTF-8 into the returned string.
                using (var memoryStream = new MemoryStream())
                {
                    using (var writer = new StreamWriter(memoryStream, Encoding.UTF8))
                    {
                        var serializer = new XmlSerializer(typeof(COMBIDQJExportDTO));
                        serializer.Serialize(writer, orderList);

                        // Convertir el MemoryStream a string
                        memoryStream.Position = 0;
                        ret = Encoding.UTF8.GetString(memoryStream.ToArray());
                    }
                }
                
            }
            catch (Exception)
            {
                // Any failure while building or serializing comes out as an exception with the
                // message "BIM" and no inner exception.
                throw new Exception("BIM");
            }
            return ret;
        }
    }
}
