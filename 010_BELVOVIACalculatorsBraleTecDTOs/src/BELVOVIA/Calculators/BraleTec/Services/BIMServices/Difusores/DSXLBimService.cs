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
    /// Builds the BIM export of a DSXL air diffuser from the calculated row in dPoint: its air flow,
    /// pressure loss and sound level, the DSXL calculator's curves over the model's limits, the
    /// geometry variables of its parameter row and its geometry.
    /// </summary>
    public class DSXLBimService : BimService<DSXLLimitDTO, DSXLCalculationDTO, AirUnitsDTO, DSXLDataArrayDTO, DSXLlimitsDTO, DSXLVariableGeoDTO, DSXLParameterDTO, DSXLParametersDTO>
    {
        #region Campos
        private string _idioma;
        private DSXLDataPointDTO _dPoint;
        private string _newCode;
        private DSXLParameterDTO _Parameter;
        private IDSX _DSXL;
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
        public DSXLDataPointDTO dPoint
        {
            get { return _dPoint; }
            set
            {
                _dPoint = value;
                _longDescription = null;
                _newCode = _dPoint.Type;
                ChargeParameters(_RutaPARAMETERS + @"Difusores.DSXLParameters.xml");
                _Parameter = DataPointCurves.ParameterOf(_Parameters, _newCode);
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }
        #endregion

        #region Constructor
        public DSXLBimService() : base(@"BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Difusores.DSXLLimits.xml")
        {
        }
        #endregion

        #region Métodos
        public override string GEOFileName(string nwCod)
        {
            return _RutaGEO + @"Difusores.DSXL.vdi";
        }

        /// <summary>
        /// One setting, "100", with the pressure loss and sound level that the DSXL calculator gives
        /// at each air flow. The row carries only its code: slots, air, blades and length are read
        /// from it (DSXL-slots-air-...-blades-...-length-...); the damper is the screen's, open.
        /// </summary>
        public override DSXLDataArrayDTO CreateOutComes(IEnumerable<DSXLCalculationDTO> Calculations)
        {
            var dataArray = new DSXLDataArrayDTO
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new AirUnitsDTO(),
                airflowMinMax = $"{Calculations.Min(cal => cal.AirFlow)};{Calculations.Max(cal => cal.AirFlow)}",
                Settings = new[]
                {
                    new DSXLSettingDTO { name = "100", OutComes = new List<DSXLOutcomeDTO>() }
                }
            };
            var code = _newCode.Split('-');
            foreach (var item in Calculations)
            {
                _DSXL = new clsDSXL();
                _DSXL.Idioma = _idioma;
                _DSXL.TIPO = "DSXL";
                _DSXL.Largo = int.Parse(code[8]);
                _DSXL.Aire = item.Air;
                _DSXL.Lama = code[6];
                _DSXL.Ranura = int.Parse(code[1]);
                _DSXL.Compuerta = _dPoint.OpenDamper ?? "100";
                _DSXL.VZU = item.AirFlow;
                _DSXL.LWA = 0;
                _DSXL.APT = 0;
                _DSXL.X = 0;
                _DSXL.Y = 0;
                _DSXL.Vmax = 0;
                _DSXL.Atok = 0;
                _DSXL.Xkr = 0;
                _DSXL.Atoh = 0;
                _DSXL.Yh = 0;
                _DSXL.I = 0;
                _DSXL.Tv = 0;
                _DSXL.NuevoCodigo = _newCode;
                _DSXL.misModelos();
                foreach (var diffuser in _DSXL.getDifusores)
                {
                    if (string.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = diffuser.TEXTO;
                    }
                    dataArray.Settings[0].OutComes.Add(new DSXLOutcomeDTO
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
        /// The limits are those of the code's slots and air (TYP "DSXL-1-Z"), per metre of slot
        /// row: the code's length scales them. Any failure, such as a code without limits or
        /// parameters, is reported as a "BIM" exception.
        /// </summary>
        public override string CreateExport(string nwCod)
        {
            string output;
            try
            {
                var export = new DSXLExportDTO
                {
                    orderCode = nwCod,
                    attributes = new List<DSXLAttributeDTO>
                    {
                        new DSXLAttributeDTO { name = "airFlow", value = _dPoint.AirFlow.ToString(), unit = "15001" },
                        new DSXLAttributeDTO { name = "pressureDiff", value = _dPoint.PressureLoss.ToString(), unit = "19001" },
                        new DSXLAttributeDTO { name = "soundLevel", value = _dPoint.SoundLevel.ToString(), unit = "25002" }
                    },
                    lineasBIM = _GEOLines,
                    dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => x.Type == nwCod.Substring(0, 8)).Select(x => new DSXLLimitDTO
                    {
                        Type = x.Type,
                        Min = Math.Round(double.Parse(x.Min) * int.Parse(nwCod.Split('-')[8]) / 1000).ToString(),
                        Max = Math.Round(double.Parse(x.Max) * int.Parse(nwCod.Split('-')[8]) / 1000).ToString()
                    }))),
                    longDescription = _longDescription,
                    cadGeometryVariables = DataPointCurves.Variables(_Parameter, (name, value) => new DSXLVariableGeoDTO { name = name, value = value })
                };

                if (withBIMTrimble)
                    export.componentType = "airOutlet";

                using (var MS = new MemoryStream())
                {
                    using (var sw = new StreamWriter(MS, Encoding.UTF8))
                    {
                        new XmlSerializer(typeof(DSXLExportDTO)).Serialize(sw, export);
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
