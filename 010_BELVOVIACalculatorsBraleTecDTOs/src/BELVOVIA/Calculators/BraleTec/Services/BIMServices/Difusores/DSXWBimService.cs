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
    /// Builds the BIM export of a DSXW air diffuser from the calculated row in dPoint: its air flow,
    /// pressure loss and sound level, the DSXW calculator's curves over the model's limits, the
    /// geometry variables of its parameter row and its geometry.
    /// </summary>
    public class DSXWBimService : BimService<DSXWLimitDTO, DSXWCalculationDTO, AirUnitsDTO, DSXWDataArrayDTO, DSXWlimitsDTO, DSXWVariableGeoDTO, DSXWParameterDTO, DSXWParametersDTO>
    {
        #region Campos
        private string _idioma;
        private DSXWDataPointDTO _dPoint;
        private string _newCode;
        private DSXWParameterDTO _Parameter;
        private IDSXW _DSXW;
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
        public DSXWDataPointDTO dPoint
        {
            get { return _dPoint; }
            set
            {
                _dPoint = value;
                _longDescription = null;
                _newCode = _dPoint.Type;
                ChargeParameters(_RutaPARAMETERS + @"Difusores.DSXWParameters.xml");
                _Parameter = DataPointCurves.ParameterOf(_Parameters, _newCode);
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }
        #endregion

        #region Constructor
        public DSXWBimService() : base(@"BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Difusores.DSXWLimits.xml")
        {
        }
        #endregion

        #region Métodos
        public override string GEOFileName(string nwCod)
        {
            return _RutaGEO + @"Difusores.DSXW.vdi";
        }

        /// <summary>
        /// One setting, "100", with the pressure loss and sound level that the DSXW calculator gives
        /// at each air flow, with the row's length and air and the code's slots, the damper open.
        /// </summary>
        public override DSXWDataArrayDTO CreateOutComes(IEnumerable<DSXWCalculationDTO> Calculations)
        {
            var dataArray = new DSXWDataArrayDTO
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new AirUnitsDTO(),
                airflowMinMax = $"{Calculations.Min(cal => cal.AirFlow)};{Calculations.Max(cal => cal.AirFlow)}",
                Settings = new[]
                {
                    new DSXWSettingDTO { name = "100", OutComes = new List<DSXWOutcomeDTO>() }
                }
            };
            var code = _newCode.Split('-');
            foreach (var item in Calculations)
            {
                _DSXW = new clsDSXW();
                _DSXW.Idioma = _idioma;
                _DSXW.TIPO = "DSXW";
                _DSXW.L = _dPoint.L;
                _DSXW.Aire = item.Air;
                _DSXW.Ranura = int.Parse(code[1]);
                // The screen's damper, open: the row's OpenDamper carries its DS column (0), not
                // its damper.
                _DSXW.Compuerta = "100";
                _DSXW.VZU = item.AirFlow;
                _DSXW.LWA = 0;
                _DSXW.APT = 0;
                _DSXW.X = 0;
                _DSXW.Y = 0;
                _DSXW.Vmax = 0;
                _DSXW.Atok = 0;
                _DSXW.Xkr = 0;
                _DSXW.Atoh = 0;
                _DSXW.Yh = 0;
                _DSXW.I = 0;
                _DSXW.Tv = 0;
                _DSXW.NuevoCodigo = _newCode;
                _DSXW.misModelos();
                foreach (var diffuser in _DSXW.getDifusores)
                {
                    if (string.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = diffuser.TEXTO;
                    }
                    dataArray.Settings[0].OutComes.Add(new DSXWOutcomeDTO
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
        /// The limits are those of the row's air (TYP "DSXW-1-Z"), per metre of each slot: the
        /// row's length and the code's slots scale them. Any failure, such as a code without limits
        /// or parameters, is reported as a "BIM" exception.
        /// </summary>
        public override string CreateExport(string nwCod)
        {
            string output;
            try
            {
                var export = new DSXWExportDTO
                {
                    orderCode = nwCod,
                    attributes = new List<DSXWAttributeDTO>
                    {
                        new DSXWAttributeDTO { name = "airFlow", value = _dPoint.AirFlow.ToString(), unit = "15001" },
                        new DSXWAttributeDTO { name = "pressureDiff", value = _dPoint.PressureLoss.ToString(), unit = "19001" },
                        new DSXWAttributeDTO { name = "soundLevel", value = _dPoint.SoundLevel.ToString(), unit = "25002" }
                    },
                    lineasBIM = _GEOLines,
                    dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => x.Type == "DSXW-1-" + nwCod.Split('-')[2]).Select(x => new DSXWLimitDTO
                    {
                        Type = x.Type,
                        Min = Math.Round(double.Parse(x.Min) * _dPoint.L * int.Parse(nwCod.Split('-')[1]) / 1000).ToString(),
                        Max = Math.Round(double.Parse(x.Max) * _dPoint.L * int.Parse(nwCod.Split('-')[1]) / 1000).ToString()
                    }))),
                    longDescription = _longDescription,
                    cadGeometryVariables = DataPointCurves.Variables(_Parameter, (name, value) => new DSXWVariableGeoDTO { name = name, value = value })
                };

                if (withBIMTrimble)
                    export.componentType = "airOutlet";

                using (var MS = new MemoryStream())
                {
                    using (var sw = new StreamWriter(MS, Encoding.UTF8))
                    {
                        new XmlSerializer(typeof(DSXWExportDTO)).Serialize(sw, export);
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
