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

namespace BELVOVIA.Calculators.BraleTec.Services.BIMServices.Rejillas
{
    /// <summary>
    /// Builds the BIM export of an LK grille from the calculated row in dPoint: its air flow,
    /// pressure loss and sound level, the curves through that row over the model's limits, the
    /// geometry variables of its parameter row and its geometry.
    /// </summary>
    public class LKBimService : BimService<LKLimitDTO, LKCalculationDTO, AirUnitsDTO, LKDataArrayDTO, LKlimitsDTO, LKVariableGeoDTO, LKParameterDTO, LKParametersDTO>
    {
        #region Campos
        private string _idioma;
        private LKDataPointDTO _dPoint;
        private string _newCode;
        private LKParameterDTO _Parameter;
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
        public LKDataPointDTO dPoint
        {
            get { return _dPoint; }
            set
            {
                _dPoint = value;
                _newCode = _dPoint.Type;
                ChargeParameters(_RutaPARAMETERS + @"Rejillas.LKParameters.xml");
                _Parameter = DataPointCurves.ParameterOf(_Parameters, _newCode);
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }
        #endregion

        #region Constructor
        public LKBimService() : base(@"BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Rejillas.LKLimits.xml")
        {
        }
        #endregion

        #region Métodos
        public override string GEOFileName(string nwCod)
        {
            return _RutaGEO + @"Rejillas.LK.vdi";
        }

        /// <summary>
        /// One setting, "100", with the pressure loss and sound level at each air flow.
        /// </summary>
        public override LKDataArrayDTO CreateOutComes(IEnumerable<LKCalculationDTO> Calculations)
        {
            var dataArray = new LKDataArrayDTO
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new AirUnitsDTO(),
                airflowMinMax = $"{Calculations.Min(cal => cal.AirFlow)};{Calculations.Max(cal => cal.AirFlow)}",
                Settings = new[]
                {
                    new LKSettingDTO { name = "100", OutComes = new List<LKOutcomeDTO>() }
                }
            };
            foreach (var item in Calculations)
            {
                dataArray.Settings[0].OutComes.Add(new LKOutcomeDTO
                {
                    Type = item.Type,
                    AirFlow = item.AirFlow,
                    PressureLoss = DataPointCurves.PressureLoss(_dPoint, item.AirFlow),
                    SoundLevel = DataPointCurves.SoundLevel(_dPoint, item.AirFlow)
                });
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
                var export = new LKExportDTO
                {
                    orderCode = nwCod,
                    attributes = new List<LKAttributeDTO>
                    {
                        new LKAttributeDTO { name = "airFlow", value = _dPoint.AirFlow.ToString(), unit = "15001" },
                        new LKAttributeDTO { name = "pressureDiff", value = _dPoint.PressureLoss.ToString(), unit = "19001" },
                        new LKAttributeDTO { name = "soundLevel", value = _dPoint.SoundLevel.ToString(), unit = "25002" }
                    },
                    lineasBIM = _GEOLines,
                    dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => nwCod.StartsWith(x.Type)))),
                    cadGeometryVariables = DataPointCurves.Variables(_Parameter, (name, value) => new LKVariableGeoDTO { name = name, value = value })
                };

                if (withBIMTrimble)
                    export.componentType = "airOutlet";

                using (var MS = new MemoryStream())
                {
                    using (var sw = new StreamWriter(MS, Encoding.UTF8))
                    {
                        new XmlSerializer(typeof(LKExportDTO)).Serialize(sw, export);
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
