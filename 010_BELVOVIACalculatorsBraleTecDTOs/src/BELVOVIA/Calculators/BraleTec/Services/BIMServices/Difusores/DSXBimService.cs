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
    /// Builds the BIM export of a DSX air diffuser from the calculated row in dPoint: its air flow,
    /// pressure loss and sound level, the DSX calculator's curves over the model's limits, the
    /// geometry variables of its parameter row and its geometry.
    /// </summary>
    public class DSXBimService : BimService<DSXLimitDTO, DSXCalculationDTO, AirUnitsDTO, DSXDataArrayDTO, DSXlimitsDTO, DSXVariableGeoDTO, DSXParameterDTO, DSXParametersDTO>
    {
        #region Campos
        private string _idioma;
        private DSXDataPointDTO _dPoint;
        private string _newCode;
        private DSXParameterDTO _Parameter;
        private IDSX _DSX;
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
        public DSXDataPointDTO dPoint
        {
            get { return _dPoint; }
            set
            {
                _dPoint = value;
                _longDescription = null;
                _newCode = _dPoint.Type;
                ChargeParameters(_RutaPARAMETERS + @"Difusores.DSXParameters.xml");
                _Parameter = DataPointCurves.ParameterOf(_Parameters, _newCode);
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }
        #endregion

        #region Constructor
        public DSXBimService() : base(@"BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Difusores.DSXLimits.xml")
        {
        }
        #endregion

        #region Métodos
        public override string GEOFileName(string nwCod)
        {
            return _RutaGEO + @"Difusores.DSX.vdi";
        }

        /// <summary>
        /// One setting, "100", with the pressure loss and sound level that the DSX calculator gives
        /// at each air flow. The row carries only its code: slots, air, blades and length are read
        /// from it (DSX-slots-air-...-blades-...-length-...); the damper is the screen's, open.
        /// </summary>
        public override DSXDataArrayDTO CreateOutComes(IEnumerable<DSXCalculationDTO> Calculations)
        {
            var dataArray = new DSXDataArrayDTO
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new AirUnitsDTO(),
                airflowMinMax = $"{Calculations.Min(cal => cal.AirFlow)};{Calculations.Max(cal => cal.AirFlow)}",
                Settings = new[]
                {
                    new DSXSettingDTO { name = "100", OutComes = new List<DSXOutcomeDTO>() }
                }
            };
            var code = _newCode.Split('-');
            foreach (var item in Calculations)
            {
                _DSX = new clsDSX();
                _DSX.Idioma = _idioma;
                _DSX.TIPO = "DSX";
                _DSX.Largo = int.Parse(code[8]);
                _DSX.Aire = item.Air;
                _DSX.Lama = code[6];
                _DSX.Ranura = int.Parse(code[1]);
                _DSX.Compuerta = _dPoint.OpenDamper ?? "100";
                _DSX.VZU = item.AirFlow;
                _DSX.LWA = 0;
                _DSX.APT = 0;
                _DSX.X = 0;
                _DSX.Y = 0;
                _DSX.Vmax = 0;
                _DSX.Atok = 0;
                _DSX.Xkr = 0;
                _DSX.Atoh = 0;
                _DSX.Yh = 0;
                _DSX.I = 0;
                _DSX.Tv = 0;
                _DSX.NuevoCodigo = _newCode;
                _DSX.misModelos();
                foreach (var diffuser in _DSX.getDifusores)
                {
                    if (string.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = diffuser.TEXTO;
                    }
                    dataArray.Settings[0].OutComes.Add(new DSXOutcomeDTO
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
        /// The limits are those of the code's slots and air (TYP "DSX-1-Z"), per metre of slot
        /// row: the code's length scales them. Any failure, such as a code without limits or
        /// parameters, is reported as a "BIM" exception.
        /// </summary>
        public override string CreateExport(string nwCod)
        {
            string output;
            try
            {
                var export = new DSXExportDTO
                {
                    orderCode = nwCod,
                    attributes = new List<DSXAttributeDTO>
                    {
                        new DSXAttributeDTO { name = "airFlow", value = _dPoint.AirFlow.ToString(), unit = "15001" },
                        new DSXAttributeDTO { name = "pressureDiff", value = _dPoint.PressureLoss.ToString(), unit = "19001" },
                        new DSXAttributeDTO { name = "soundLevel", value = _dPoint.SoundLevel.ToString(), unit = "25002" }
                    },
                    lineasBIM = _GEOLines,
                    dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => x.Type == nwCod.Substring(0, 7)).Select(x => new DSXLimitDTO
                    {
                        Type = x.Type,
                        Min = Math.Round(double.Parse(x.Min) * int.Parse(nwCod.Split('-')[8]) / 1000).ToString(),
                        Max = Math.Round(double.Parse(x.Max) * int.Parse(nwCod.Split('-')[8]) / 1000).ToString()
                    }))),
                    longDescription = _longDescription,
                    cadGeometryVariables = DataPointCurves.Variables(_Parameter, (name, value) => new DSXVariableGeoDTO { name = name, value = value })
                };

                if (withBIMTrimble)
                    export.componentType = "airOutlet";

                using (var MS = new MemoryStream())
                {
                    using (var sw = new StreamWriter(MS, Encoding.UTF8))
                    {
                        new XmlSerializer(typeof(DSXExportDTO)).Serialize(sw, export);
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
