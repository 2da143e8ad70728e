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
    /// Builds the BIM export of a IGA air diffuser from the calculated row in dPoint: its air flow,
    /// pressure loss and sound level, the IGA calculator's curves over the model's limits, the
    /// geometry variables of its parameter row and its geometry.
    /// </summary>
    public class IGABimService : BimService<IGALimitDTO, IGACalculationDTO, AirUnitsDTO, IGADataArrayDTO, IGAlimitsDTO, IGAVariableGeoDTO, IGAParameterDTO, IGAParametersDTO>
    {
        #region Campos
        private string _idioma;
        private IGADataPointDTO _dPoint;
        private string _newCode;
        private IGAParameterDTO _Parameter;
        private IIGA _IGA;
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
        public IGADataPointDTO dPoint
        {
            get { return _dPoint; }
            set
            {
                _dPoint = value;
                _longDescription = null;
                _newCode = _dPoint.Type;
                ChargeParameters(_RutaPARAMETERS + @"Difusores.IGAParameters.xml");
                _Parameter = DataPointCurves.ParameterOf(_Parameters, _newCode);
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }
        #endregion

        #region Constructor
        public IGABimService() : base(@"BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Difusores.IGALimits.xml")
        {
        }
        #endregion

        #region Métodos
        public override string GEOFileName(string nwCod)
        {
            return _RutaGEO + @"Difusores.IGA.vdi";
        }

        /// <summary>
        /// One setting, "100", with the pressure loss and sound level that the IGA calculator gives at
        /// each air flow for the limit's size and air, in the screen's opening mode (isothermal, no ceiling).
        /// </summary>
        public override IGADataArrayDTO CreateOutComes(IEnumerable<IGACalculationDTO> Calculations)
        {
            var dataArray = new IGADataArrayDTO
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new AirUnitsDTO(),
                airflowMinMax = $"{Calculations.Min(cal => cal.AirFlow)};{Calculations.Max(cal => cal.AirFlow)}",
                Settings = new[]
                {
                    new IGASettingDTO { name = "100", OutComes = new List<IGAOutcomeDTO>() }
                }
            };
            foreach (var item in Calculations)
            {
                _IGA = new clsIGA();
                _IGA.Idioma = _idioma;
                _IGA.TIPO = item.Model;
                _IGA.NW = int.Parse(item.NW);
                _IGA.Aire = item.Air;
                // The screen's mode and ceiling when it opens; the data point carries neither.
                _IGA.Temperatura = "I";
                _IGA.Techo = "NO";
                _IGA.VZU = item.AirFlow;
                _IGA.LWA = 0;
                _IGA.APT = 0;
                _IGA.X = 0;
                _IGA.Vmax = 0;
                _IGA.Atok = 0;
                _IGA.Xkr = 0;
                _IGA.Atoh = 0;
                _IGA.Yh = 0;
                _IGA.I = 0;
                _IGA.Tv = 0;
                _IGA.NuevoCodigo = _newCode;
                _IGA.misModelos();
                foreach (var diffuser in _IGA.getDifusores)
                {
                    if (string.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = diffuser.TEXTO;
                    }
                    dataArray.Settings[0].OutComes.Add(new IGAOutcomeDTO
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
        /// The limits are those of the code's size and air (TYP "IGA-500-Z"). Any failure, such as a code without
        /// limits or parameters, is reported as a "BIM" exception.
        /// </summary>
        public override string CreateExport(string nwCod)
        {
            string output;
            try
            {
                var export = new IGAExportDTO
                {
                    orderCode = nwCod,
                    attributes = new List<IGAAttributeDTO>
                    {
                        new IGAAttributeDTO { name = "airFlow", value = _dPoint.AirFlow.ToString(), unit = "15001" },
                        new IGAAttributeDTO { name = "pressureDiff", value = _dPoint.PressureLoss.ToString(), unit = "19001" },
                        new IGAAttributeDTO { name = "soundLevel", value = _dPoint.SoundLevel.ToString(), unit = "25002" }
                    },
                    lineasBIM = _GEOLines,
                    dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => x.Type == nwCod.Substring(0, 9)))),
                    longDescription = _longDescription,
                    cadGeometryVariables = DataPointCurves.Variables(_Parameter, (name, value) => new IGAVariableGeoDTO { name = name, value = value })
                };

                if (withBIMTrimble)
                    export.componentType = "airOutlet";

                using (var MS = new MemoryStream())
                {
                    using (var sw = new StreamWriter(MS, Encoding.UTF8))
                    {
                        new XmlSerializer(typeof(IGAExportDTO)).Serialize(sw, export);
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
