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

namespace BELVOVIA.Calculators.BraleTec.Services.BIMServices.Difusores
{
    /// <summary>
    /// Builds the BIM export of a BDA air diffuser from the calculated row in dPoint: its air flow,
    /// pressure loss and sound level, the curves through that row over the model's limits, its
    /// size and its geometry.
    /// </summary>
    public class BDABimService : BimService<BDALimitDTO, BDACalculationDTO, AirUnitsDTO, BDADataArrayDTO, BDAlimitsDTO, BDAVariableGeoDTO, XParameterDTO, XParametersDTO>, IBDABimService
    {
        #region Campos
        private string _idioma;
        private BDADataPointDTO _dPoint;
        private string _newCode;
        #endregion

        #region Propiedades
        public string idioma
        {
            get { return _idioma; }
            set { _idioma = value; }
        }
        /// <summary>
        /// Setting the data point loads the geometry of its code; BDA has no parameter file.
        /// </summary>
        public BDADataPointDTO dPoint
        {
            get { return _dPoint; }
            set
            {
                _dPoint = value;
                _newCode = _dPoint.Type;
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }
        #endregion

        #region Constructor
        public BDABimService() : base(@"BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Difusores.BDALimits.xml")
        {
        }
        #endregion

        #region Métodos
        public override string GEOFileName(string nwCod)
        {
            return _RutaGEO + @"Difusores.BDA.vdi";
        }

        /// <summary>
        /// One setting, "100", with the pressure loss and sound level at each air flow.
        /// </summary>
        public override BDADataArrayDTO CreateOutComes(IEnumerable<BDACalculationDTO> Calculations)
        {
            var dataArray = new BDADataArrayDTO
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new AirUnitsDTO(),
                airflowMinMax = $"{Calculations.Min(cal => cal.AirFlow)};{Calculations.Max(cal => cal.AirFlow)}",
                Settings = new[]
                {
                    new BDASettingDTO { name = "100", OutComes = new List<BDAOutcomeDTO>() }
                }
            };
            foreach (var item in Calculations)
            {
                dataArray.Settings[0].OutComes.Add(new BDAOutcomeDTO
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
        /// The limits are those whose TYP starts the code; the geometry variable is the data point's
        /// size. Any failure, such as a code without limits, is reported as a "BIM" exception.
        /// </summary>
        public override string CreateExport(string nwCod)
        {
            string output;
            try
            {
                var export = new BDAExportDTO
                {
                    orderCode = nwCod,
                    attributes = new List<BDAAttributeDTO>
                    {
                        new BDAAttributeDTO { name = "airFlow", value = _dPoint.AirFlow.ToString(), unit = "15001" },
                        new BDAAttributeDTO { name = "pressureDiff", value = _dPoint.PressureLoss.ToString(), unit = "19001" },
                        new BDAAttributeDTO { name = "soundLevel", value = _dPoint.SoundLevel.ToString(), unit = "25002" }
                    },
                    lineasBIM = _GEOLines,
                    dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => nwCod.StartsWith(x.Type)))),
                    cadGeometryVariables = new List<BDAVariableGeoDTO> { new BDAVariableGeoDTO { name = "NW", value = _dPoint.NW.ToString() } }
                };

                if (withBIMTrimble)
                    export.componentType = "airOutlet";

                using (var MS = new MemoryStream())
                {
                    using (var sw = new StreamWriter(MS, Encoding.UTF8))
                    {
                        new XmlSerializer(typeof(BDAExportDTO)).Serialize(sw, export);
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
