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
    /// Builds the BIM export of a WDA air diffuser from the calculated row in dPoint: its air flow,
    /// pressure loss and sound level, the WDA calculator's curves over the model's limits, the
    /// geometry variables of its parameter row and its geometry.
    /// </summary>
    public class WDABimService : BimService<WDALimitDTO, WDACalculationDTO, AirUnitsDTO, WDADataArrayDTO, WDAlimitsDTO, WDAVariableGeoDTO, WDAParameterDTO, WDAParametersDTO>
    {
        #region Campos
        private string _idioma;
        private WDADataPointDTO _dPoint;
        private string _newCode;
        private WDAParameterDTO _Parameter;
        private IWDA _WDA;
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
        public WDADataPointDTO dPoint
        {
            get { return _dPoint; }
            set
            {
                _dPoint = value;
                _longDescription = null;
                _newCode = _dPoint.Type;
                ChargeParameters(_RutaPARAMETERS + @"Difusores.WDAParameters.xml");
                _Parameter = DataPointCurves.ParameterOf(_Parameters, _newCode);
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }
        #endregion

        #region Constructor
        public WDABimService() : base(@"BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Difusores.WDALimits.xml")
        {
        }
        #endregion

        #region Métodos
        public override string GEOFileName(string nwCod)
        {
            return _RutaGEO + @"Difusores.WDA.vdi";
        }

        /// <summary>
        /// One setting, "100", with the pressure loss and sound level that the WDA calculator gives at
        /// each air flow for the row's size, disc, reduction and damper.
        /// </summary>
        public override WDADataArrayDTO CreateOutComes(IEnumerable<WDACalculationDTO> Calculations)
        {
            var dataArray = new WDADataArrayDTO
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new AirUnitsDTO(),
                airflowMinMax = $"{Calculations.Min(cal => cal.AirFlow)};{Calculations.Max(cal => cal.AirFlow)}",
                Settings = new[]
                {
                    new WDASettingDTO { name = "100", OutComes = new List<WDAOutcomeDTO>() }
                }
            };
            var code = _newCode.Split('-');
            foreach (var item in Calculations)
            {
                _WDA = new newWDA();
                _WDA.Idioma = _idioma;
                _WDA.TIPO = code[0] + "-" + code[1];
                _WDA.NW = _dPoint.NW;
                // The screen's temperature and mounting when it opens.
                _WDA.Temperatura = "F";
                _WDA.Montaje = "";
                _WDA.DS = _dPoint.Disc;
                _WDA.RS = _dPoint.Reduction == "RS" ? "SI" : "NO";
                // The row leaves the damper empty when it is 0.
                _WDA.Compuerta = string.IsNullOrEmpty(_dPoint.OpenDamper) ? "0" : _dPoint.OpenDamper;
                _WDA.VZU = item.AirFlow;
                _WDA.LWA = 0;
                _WDA.APT = 0;
                _WDA.X = 0;
                _WDA.Y = 0;
                _WDA.Vmax = 0;
                _WDA.Atoh = 0;
                _WDA.Atok = 0;
                _WDA.Yh = 0;
                _WDA.I = 0;
                _WDA.Tv = 0;
                _WDA.NuevoCodigo = _newCode;
                _WDA.misModelos();
                foreach (var diffuser in _WDA.getDifusores)
                {
                    if (string.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = diffuser.TEXTO;
                    }
                    dataArray.Settings[0].OutComes.Add(new WDAOutcomeDTO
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
        /// The limits are those of the row's size (TYP "WDA-250"). Any failure, such as a code without
        /// limits or parameters, is reported as a "BIM" exception.
        /// </summary>
        public override string CreateExport(string nwCod)
        {
            string output;
            try
            {
                var export = new WDAExportDTO
                {
                    orderCode = nwCod,
                    attributes = new List<WDAAttributeDTO>
                    {
                        new WDAAttributeDTO { name = "airFlow", value = _dPoint.AirFlow.ToString(), unit = "15001" },
                        new WDAAttributeDTO { name = "pressureDiff", value = _dPoint.PressureLoss.ToString(), unit = "19001" },
                        new WDAAttributeDTO { name = "soundLevel", value = _dPoint.SoundLevel.ToString(), unit = "25002" }
                    },
                    lineasBIM = _GEOLines,
                    dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => x.Type == "WDA-" + _dPoint.NW))),
                    longDescription = _longDescription,
                    cadGeometryVariables = DataPointCurves.Variables(_Parameter, (name, value) => new WDAVariableGeoDTO { name = name, value = value })
                };

                if (withBIMTrimble)
                    export.componentType = "airOutlet";

                using (var MS = new MemoryStream())
                {
                    using (var sw = new StreamWriter(MS, Encoding.UTF8))
                    {
                        new XmlSerializer(typeof(WDAExportDTO)).Serialize(sw, export);
                    }
                    output = Encoding.UTF8.GetString(MS.ToArray());
                }
            }
            catch (Exception)
            {
                throw new Exception("BIM");
            }
            return output;
        }
        #endregion
    }
}
