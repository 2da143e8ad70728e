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
    /// Builds the BIM export of a PIL air diffuser from the calculated row in dPoint: its air flow,
    /// pressure loss and sound level, the PIL calculator's curves over the model's limits, the
    /// geometry variables of its parameter row and its geometry.
    /// </summary>
    public class PILBimService : BimService<PILLimitDTO, PILCalculationDTO, AirUnitsDTO, PILDataArrayDTO, PILlimitsDTO, PILVariableGeoDTO, PILParameterDTO, PILParametersDTO>
    {
        #region Campos
        private string _idioma;
        private PILDataPointDTO _dPoint;
        private string _newCode;
        private PILParameterDTO _Parameter;
        private IPIL _PIL;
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
        public PILDataPointDTO dPoint
        {
            get { return _dPoint; }
            set
            {
                _dPoint = value;
                _longDescription = null;
                _newCode = _dPoint.Type;
                ChargeParameters(_RutaPARAMETERS + @"Difusores.PILParameters.xml");
                _Parameter = DataPointCurves.ParameterOf(_Parameters, _newCode);
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }
        #endregion

        #region Constructor
        public PILBimService() : base(@"BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Difusores.PILLimits.xml")
        {
        }
        #endregion

        #region Métodos
        public override string GEOFileName(string nwCod)
        {
            return _RutaGEO + @"Difusores.PIL.vdi";
        }

        /// <summary>
        /// One setting, "100", with the pressure loss and sound level that the PIL calculator gives
        /// at each air flow, with the row's damper.
        /// </summary>
        public override PILDataArrayDTO CreateOutComes(IEnumerable<PILCalculationDTO> Calculations)
        {
            var dataArray = new PILDataArrayDTO
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new AirUnitsDTO(),
                airflowMinMax = $"{Calculations.Min(cal => cal.AirFlow)};{Calculations.Max(cal => cal.AirFlow)}",
                Settings = new[]
                {
                    new PILSettingDTO { name = "100", OutComes = new List<PILOutcomeDTO>() }
                }
            };
            foreach (var item in Calculations)
            {
                _PIL = new clsPIL();
                _PIL.Idioma = _idioma;
                // Model is the type and the flow pattern, "PIL-N".
                _PIL.TIPO = item.Model.Split('-')[0];
                _PIL.Caudal = item.Model.Split('-')[1];
                _PIL.NW = int.Parse(item.NW);
                _PIL.NWx = 0;
                _PIL.Compuerta = _dPoint.OpenDamper;
                _PIL.Aire = item.Air;
                _PIL.VZU = item.AirFlow;
                _PIL.LWA = 0;
                _PIL.APT = 0;
                _PIL.X = 0;
                _PIL.Vmax = 0;
                _PIL.Atok = 0;
                _PIL.Xkr = 0;
                _PIL.I = 0;
                _PIL.Tv = 0;
                _PIL.NuevoCodigo = _newCode;
                _PIL.misModelos();
                foreach (var diffuser in _PIL.getDifusores)
                {
                    if (string.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = diffuser.TEXTO;
                    }
                    dataArray.Settings[0].OutComes.Add(new PILOutcomeDTO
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
        /// The limits are those of the row's flow pattern (the code's second part), air direction
        /// and size (TYP "PIL-N-Z-160"). Any failure, such as a code without limits or parameters,
        /// is reported as a "BIM" exception.
        /// </summary>
        public override string CreateExport(string nwCod)
        {
            string output;
            try
            {
                var export = new PILExportDTO
                {
                    orderCode = nwCod,
                    attributes = new List<PILAttributeDTO>
                    {
                        new PILAttributeDTO { name = "airFlow", value = _dPoint.AirFlow.ToString(), unit = "15001" },
                        new PILAttributeDTO { name = "pressureDiff", value = _dPoint.PressureLoss.ToString(), unit = "19001" },
                        new PILAttributeDTO { name = "soundLevel", value = _dPoint.SoundLevel.ToString(), unit = "25002" }
                    },
                    lineasBIM = _GEOLines,
                    dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => x.Type == $"PIL-{nwCod.Split('-')[1]}-{(_dPoint.AirThrow == "intake" ? "Z" : "A")}-{_dPoint.NW}"))),
                    longDescription = _longDescription,
                    cadGeometryVariables = DataPointCurves.Variables(_Parameter, (name, value) => new PILVariableGeoDTO { name = name, value = value })
                };

                if (withBIMTrimble)
                    export.componentType = "airOutlet";

                using (var MS = new MemoryStream())
                {
                    using (var sw = new StreamWriter(MS, Encoding.UTF8))
                    {
                        new XmlSerializer(typeof(PILExportDTO)).Serialize(sw, export);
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
