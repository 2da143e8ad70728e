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
    /// Builds the BIM export of a DSCPL air diffuser from the calculated row in dPoint: its air flow,
    /// pressure loss and sound level, the DSCPL calculator's curves over the model's limits, the
    /// geometry variables of its parameter row and its geometry.
    /// </summary>
    public class DSCPLBimService : BimService<DSCPLLimitDTO, DSCPLCalculationDTO, AirUnitsDTO, DSCPLDataArrayDTO, DSCPLlimitsDTO, DSCPLVariableGeoDTO, DSCPLParameterDTO, DSCPLParametersDTO>
    {
        #region Campos
        private string _idioma;
        private DSCPLDataPointDTO _dPoint;
        private string _newCode;
        private DSCPLParameterDTO _Parameter;
        private IDSCPLASTER _DSCPL;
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
        public DSCPLDataPointDTO dPoint
        {
            get { return _dPoint; }
            set
            {
                _dPoint = value;
                _longDescription = null;
                _newCode = _dPoint.Type;
                ChargeParameters(_RutaPARAMETERS + @"Difusores.DSCPLParameters.xml");
                _Parameter = DataPointCurves.ParameterOf(_Parameters, _newCode);
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }
        #endregion

        #region Constructor
        public DSCPLBimService() : base(@"BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Difusores.DSCPLLimits.xml")
        {
        }
        #endregion

        #region Métodos
        public override string GEOFileName(string nwCod)
        {
            return _RutaGEO + @"Difusores.DSCPL.vdi";
        }

        /// <summary>
        /// One setting, "100", with the pressure loss and sound level that the plaster DSC
        /// calculator gives at each air flow. The row carries only its DSC code: slots, air, blades
        /// and length are read from it (DSC-slots-air-...-blades-...-length-...); the damper is the
        /// screen's, open.
        /// </summary>
        public override DSCPLDataArrayDTO CreateOutComes(IEnumerable<DSCPLCalculationDTO> Calculations)
        {
            var dataArray = new DSCPLDataArrayDTO
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new AirUnitsDTO(),
                airflowMinMax = $"{Calculations.Min(cal => cal.AirFlow)};{Calculations.Max(cal => cal.AirFlow)}",
                Settings = new[]
                {
                    new DSCPLSettingDTO { name = "100", OutComes = new List<DSCPLOutcomeDTO>() }
                }
            };
            var code = _newCode.Split('-');
            foreach (var item in Calculations)
            {
                _DSCPL = new clsDSCPLASTER();
                _DSCPL.Idioma = _idioma;
                _DSCPL.TIPO = "DSCPL";
                _DSCPL.Largo = int.Parse(code[8]);
                _DSCPL.Aire = code[2];
                _DSCPL.Lama = code[6];
                _DSCPL.Ranura = int.Parse(code[1]);
                _DSCPL.Compuerta = _dPoint.OpenDamper ?? "100";
                _DSCPL.Temperatura = _dPoint.Temperature;
                _DSCPL.VZU = item.AirFlow;
                _DSCPL.LWA = 0;
                _DSCPL.APT = 0;
                _DSCPL.X = 0;
                _DSCPL.Y = 0;
                _DSCPL.Vmax = 0;
                _DSCPL.Atok = 0;
                _DSCPL.Xkr = 0;
                _DSCPL.Atoh = 0;
                _DSCPL.Yh = 0;
                _DSCPL.I = 0;
                _DSCPL.Tv = 0;
                _DSCPL.NuevoCodigo = _newCode;
                _DSCPL.misModelos();
                foreach (var diffuser in _DSCPL.getDifusores)
                {
                    if (string.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = diffuser.TEXTO;
                    }
                    dataArray.Settings[0].OutComes.Add(new DSCPLOutcomeDTO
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
        /// The limits are those of the code's slots and air (TYP "DSC-1-Z"), per metre of slot:
        /// the code's length scales them. Any failure, such as a code without limits or parameters,
        /// is reported as a "BIM" exception.
        /// </summary>
        public override string CreateExport(string nwCod)
        {
            string output;
            try
            {
                var export = new DSCPLExportDTO
                {
                    orderCode = nwCod,
                    attributes = new List<DSCPLAttributeDTO>
                    {
                        new DSCPLAttributeDTO { name = "airFlow", value = _dPoint.AirFlow.ToString(), unit = "15001" },
                        new DSCPLAttributeDTO { name = "pressureDiff", value = _dPoint.PressureLoss.ToString(), unit = "19001" },
                        new DSCPLAttributeDTO { name = "soundLevel", value = _dPoint.SoundLevel.ToString(), unit = "25002" }
                    },
                    lineasBIM = _GEOLines,
                    dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => x.Type == nwCod.Substring(0, 7)).Select(x => new DSCPLLimitDTO
                    {
                        Type = x.Type,
                        Min = Math.Round(double.Parse(x.Min) * int.Parse(nwCod.Split('-')[8]) / 1000).ToString(),
                        Max = Math.Round(double.Parse(x.Max) * int.Parse(nwCod.Split('-')[8]) / 1000).ToString()
                    }))),
                    longDescription = _longDescription,
                    cadGeometryVariables = DataPointCurves.Variables(_Parameter, (name, value) => new DSCPLVariableGeoDTO { name = name, value = value })
                };

                if (withBIMTrimble)
                    export.componentType = "airOutlet";

                using (var MS = new MemoryStream())
                {
                    using (var sw = new StreamWriter(MS, Encoding.UTF8))
                    {
                        new XmlSerializer(typeof(DSCPLExportDTO)).Serialize(sw, export);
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
