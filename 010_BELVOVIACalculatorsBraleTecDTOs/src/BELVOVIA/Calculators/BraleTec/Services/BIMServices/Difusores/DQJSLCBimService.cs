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
    /// Builds the BIM export of a DQJSLC air diffuser from the calculated row in dPoint: its air flow,
    /// pressure loss and sound level, the DQJSLC calculator's curves over the model's limits, the
    /// geometry variables of its parameter row and its geometry.
    /// </summary>
    public class DQJSLCBimService : BimService<DQJSLCLimitDTO, DQJSLCCalculationDTO, AirUnitsDTO, DQJSLCDataArrayDTO, DQJSLClimitsDTO, DQJSLCVariableGeoDTO, DQJSLCParameterDTO, DQJSLCParametersDTO>
    {
        #region Campos
        private string _idioma;
        private DQJSLCDataPointDTO _dPoint;
        private string _newCode;
        private DQJSLCParameterDTO _Parameter;
        private IDQJSLC _DQJSLC;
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
        public DQJSLCDataPointDTO dPoint
        {
            get { return _dPoint; }
            set
            {
                _dPoint = value;
                _longDescription = null;
                _newCode = _dPoint.Type;
                ChargeParameters(_RutaPARAMETERS + @"Difusores.DQJSLCParameters.xml");
                _Parameter = DataPointCurves.ParameterOf(_Parameters, _newCode);
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }
        #endregion

        #region Constructor
        public DQJSLCBimService() : base(@"BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Difusores.DQJSLCLimits.xml")
        {
        }
        #endregion

        #region Métodos
        public override string GEOFileName(string nwCod)
        {
            return _RutaGEO + @"Difusores.DQJSLC.vdi";
        }

        /// <summary>
        /// One setting, "100", with the pressure loss and sound level that the DQJSLC calculator gives
        /// at each air flow, with the row's damper and air stream; the model table holds a plenum and a non-plenum row of each size, so one model per flow.
        /// </summary>
        public override DQJSLCDataArrayDTO CreateOutComes(IEnumerable<DQJSLCCalculationDTO> Calculations)
        {
            var dataArray = new DQJSLCDataArrayDTO
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new AirUnitsDTO(),
                airflowMinMax = $"{Calculations.Min(cal => cal.AirFlow)};{Calculations.Max(cal => cal.AirFlow)}",
                Settings = new[]
                {
                    new DQJSLCSettingDTO { name = "100", OutComes = new List<DQJSLCOutcomeDTO>() }
                }
            };
            foreach (var item in Calculations)
            {
                _DQJSLC = new clsDQJSLC();
                _DQJSLC.Idioma = _idioma;
                _DQJSLC.TIPO = item.Model;
                _DQJSLC.NW = int.Parse(item.NW);
                _DQJSLC.Compuerta = _dPoint.OpenDamper;
                _DQJSLC.Aire = item.Air;
                _DQJSLC.Vena = _dPoint.AirJet;
                _DQJSLC.Sak = "SI";
                _DQJSLC.NWx = 0;
                _DQJSLC.VZU = item.AirFlow;
                _DQJSLC.LWA = 0;
                _DQJSLC.APT = 0;
                _DQJSLC.X = 0;
                _DQJSLC.Vmax = 0;
                _DQJSLC.Atoh = 0;
                _DQJSLC.Atok = 0;
                _DQJSLC.Xkr = 0;
                _DQJSLC.Yh = 0;
                _DQJSLC.I = 0;
                _DQJSLC.Tv = 0;
                _DQJSLC.NuevoCodigo = _newCode;
                _DQJSLC.misModelos();
                foreach (var diffuser in _DQJSLC.getDifusores.Take(1))
                {
                    if (string.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = diffuser.TEXTO;
                    }
                    dataArray.Settings[0].OutComes.Add(new DQJSLCOutcomeDTO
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
                var export = new DQJSLCExportDTO
                {
                    orderCode = nwCod,
                    attributes = new List<DQJSLCAttributeDTO>
                    {
                        new DQJSLCAttributeDTO { name = "airFlow", value = _dPoint.AirFlow.ToString(), unit = "15001" },
                        new DQJSLCAttributeDTO { name = "pressureDiff", value = _dPoint.PressureLoss.ToString(), unit = "19001" },
                        new DQJSLCAttributeDTO { name = "soundLevel", value = _dPoint.SoundLevel.ToString(), unit = "25002" }
                    },
                    lineasBIM = _GEOLines,
                    dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => nwCod.StartsWith(x.Type)))),
                    longDescription = _longDescription,
                    cadGeometryVariables = DataPointCurves.Variables(_Parameter, (name, value) => new DQJSLCVariableGeoDTO { name = name, value = value })
                };

                if (withBIMTrimble)
                    export.componentType = "airOutlet";

                using (var MS = new MemoryStream())
                {
                    using (var sw = new StreamWriter(MS, Encoding.UTF8))
                    {
                        new XmlSerializer(typeof(DQJSLCExportDTO)).Serialize(sw, export);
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
