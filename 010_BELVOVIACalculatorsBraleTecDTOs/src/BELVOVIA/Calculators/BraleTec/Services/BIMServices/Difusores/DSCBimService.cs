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
    /// Builds the BIM export of a DSC air diffuser from the calculated row in dPoint: its air flow,
    /// pressure loss and sound level, the DSC calculator's curves over the model's limits, the
    /// geometry variables of its parameter row and its geometry.
    /// </summary>
    public class DSCBimService : BimService<DSCLimitDTO, DSCCalculationDTO, AirUnitsDTO, DSCDataArrayDTO, DSClimitsDTO, DSCVariableGeoDTO, DSCParameterDTO, DSCParametersDTO>
    {
        #region Campos
        private string _idioma;
        private DSCDataPointDTO _dPoint;
        private string _newCode;
        private DSCParameterDTO _Parameter;
        private IDSC _DSC;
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
        public DSCDataPointDTO dPoint
        {
            get { return _dPoint; }
            set
            {
                _dPoint = value;
                _longDescription = null;
                _newCode = _dPoint.Type;
                ChargeParameters(_RutaPARAMETERS + @"Difusores.DSCParameters.xml");
                _Parameter = DataPointCurves.ParameterOf(_Parameters, _newCode);
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }
        #endregion

        #region Constructor
        public DSCBimService() : base(@"BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Difusores.DSCLimits.xml")
        {
        }
        #endregion

        #region Métodos
        public override string GEOFileName(string nwCod)
        {
            return _RutaGEO + @"Difusores.DSC.vdi";
        }

        /// <summary>
        /// One setting, "100", with the pressure loss and sound level that the DSC calculator gives
        /// at each air flow. The data point carries no slots, blades or length: they are read from
        /// the code (DSC-slots-air-...-blades-...-length-...).
        /// </summary>
        public override DSCDataArrayDTO CreateOutComes(IEnumerable<DSCCalculationDTO> Calculations)
        {
            var dataArray = new DSCDataArrayDTO
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new AirUnitsDTO(),
                airflowMinMax = $"{Calculations.Min(cal => cal.AirFlow)};{Calculations.Max(cal => cal.AirFlow)}",
                Settings = new[]
                {
                    new DSCSettingDTO { name = "100", OutComes = new List<DSCOutcomeDTO>() }
                }
            };
            var code = _newCode.Split('-');
            foreach (var item in Calculations)
            {
                _DSC = new clsDSC();
                _DSC.Idioma = _idioma;
                _DSC.TIPO = item.Model;
                _DSC.Largo = int.Parse(code[8]);
                _DSC.Aire = item.Air;
                _DSC.Lama = code[6];
                _DSC.Ranura = int.Parse(code[1]);
                // The screen's damper when the row names none: open.
                _DSC.Compuerta = _dPoint.OpenDamper ?? "100";
                _DSC.Temperatura = _dPoint.Temperature;
                _DSC.VZU = item.AirFlow;
                _DSC.LWA = 0;
                _DSC.APT = 0;
                _DSC.X = 0;
                _DSC.Y = 0;
                _DSC.Vmax = 0;
                _DSC.Atok = 0;
                _DSC.Xkr = 0;
                _DSC.Atoh = 0;
                _DSC.I = 0;
                _DSC.Tv = 0;
                _DSC.NuevoCodigo = _newCode;
                _DSC.misModelos();
                foreach (var diffuser in _DSC.getDifusores)
                {
                    if (string.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = diffuser.TEXTO;
                    }
                    dataArray.Settings[0].OutComes.Add(new DSCOutcomeDTO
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
        /// The limits are those of the code's slots and air direction (TYP "DSC-1-Z"), per metre of
        /// slot: the row's length scales them. Any failure, such as a code without limits or
        /// parameters, is reported as a "BIM" exception.
        /// </summary>
        public override string CreateExport(string nwCod)
        {
            string output;
            try
            {
                var export = new DSCExportDTO
                {
                    orderCode = nwCod,
                    attributes = new List<DSCAttributeDTO>
                    {
                        new DSCAttributeDTO { name = "airFlow", value = _dPoint.AirFlow.ToString(), unit = "15001" },
                        new DSCAttributeDTO { name = "pressureDiff", value = _dPoint.PressureLoss.ToString(), unit = "19001" },
                        new DSCAttributeDTO { name = "soundLevel", value = _dPoint.SoundLevel.ToString(), unit = "25002" }
                    },
                    lineasBIM = _GEOLines,
                    dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => x.Type == nwCod.Substring(0, 7)).Select(x => new DSCLimitDTO
                    {
                        Type = x.Type,
                        Min = Math.Round(double.Parse(x.Min) * int.Parse(nwCod.Split('-')[8]) / 1000).ToString(),
                        Max = Math.Round(double.Parse(x.Max) * int.Parse(nwCod.Split('-')[8]) / 1000).ToString()
                    }))),
                    longDescription = _longDescription,
                    cadGeometryVariables = DataPointCurves.Variables(_Parameter, (name, value) => new DSCVariableGeoDTO { name = name, value = value })
                };

                if (withBIMTrimble)
                    export.componentType = "airOutlet";

                using (var MS = new MemoryStream())
                {
                    using (var sw = new StreamWriter(MS, Encoding.UTF8))
                    {
                        new XmlSerializer(typeof(DSCExportDTO)).Serialize(sw, export);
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
