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
    /// Builds the BIM export of a DAV air diffuser from the calculated row in dPoint: its air flow,
    /// pressure loss and sound level, the DAV calculator's curves over the model's limits, the
    /// geometry variables of its parameter row and its geometry.
    /// </summary>
    public class DAVBimService : BimService<DAVLimitDTO, DAVCalculationDTO, AirUnitsDTO, DAVDataArrayDTO, DAVlimitsDTO, DAVVariableGeoDTO, DAVParameterDTO, DAVParametersDTO>, IDAVBimService
    {
        #region Campos
        private string _idioma;
        private DAVDataPointDTO _dPoint;
        private string _newCode;
        private DAVParameterDTO _Parameter;
        private clsDAV _DAV;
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
        public DAVDataPointDTO dPoint
        {
            get { return _dPoint; }
            set
            {
                _dPoint = value;
                _longDescription = null;
                _newCode = _dPoint.Type;
                ChargeParameters(_RutaPARAMETERS + @"Difusores.DAVParameters.xml");
                _Parameter = DataPointCurves.ParameterOf(_Parameters, _newCode);
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }
        #endregion

        #region Constructor
        public DAVBimService() : base(@"BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Difusores.DAVLimits.xml")
        {
        }
        #endregion

        #region Métodos
        public override string GEOFileName(string nwCod)
        {
            return _RutaGEO + @"Difusores.DAV.vdi";
        }

        /// <summary>
        /// One setting, "100", with the pressure loss and sound level that the DAV calculator gives
        /// at each air flow, with the row's damper. The code (DAV-Q-Z-160-...) gives the type and
        /// execution, the air and the size. Pressure loss and sound level do not depend on the
        /// temperature regime, so the isothermal one is used.
        /// </summary>
        public override DAVDataArrayDTO CreateOutComes(IEnumerable<DAVCalculationDTO> Calculations)
        {
            var dataArray = new DAVDataArrayDTO
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new AirUnitsDTO(),
                airflowMinMax = $"{Calculations.Min(cal => cal.AirFlow)};{Calculations.Max(cal => cal.AirFlow)}",
                Settings = new[]
                {
                    new DAVSettingDTO { name = "100", OutComes = new List<DAVOutcomeDTO>() }
                }
            };
            foreach (var item in Calculations)
            {
                var parts = item.Type.Split('-');
                _DAV = new clsDAV();
                _DAV.Idioma = _idioma;
                _DAV.TIPO = parts[0] + "-" + parts[1];
                _DAV.NW = int.Parse(parts[3]);
                _DAV.NWx = 0;
                _DAV.Aire = parts[2];
                _DAV.Compuerta = _dPoint.OpenDamper;
                _DAV.Temperatura = "I";
                _DAV.VZU = item.AirFlow;
                _DAV.LWA = 0;
                _DAV.APT = 0;
                _DAV.X = 0;
                _DAV.Vmax = 0;
                _DAV.Atoh = 0;
                _DAV.Atok = 0;
                _DAV.Yh = 0;
                _DAV.EH = 0;
                _DAV.Xa = 0;
                _DAV.I = 0;
                _DAV.Tv = 0;
                _DAV.NuevoCodigo = _newCode;
                _DAV.misModelos();
                foreach (var diffuser in _DAV.getDifusores)
                {
                    if (string.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = diffuser.TEXTO;
                    }
                    dataArray.Settings[0].OutComes.Add(new DAVOutcomeDTO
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
                var export = new DAVExportDTO
                {
                    orderCode = nwCod,
                    attributes = new List<DAVAttributeDTO>
                    {
                        new DAVAttributeDTO { name = "airFlow", value = _dPoint.AirFlow.ToString(), unit = "15001" },
                        new DAVAttributeDTO { name = "pressureDiff", value = _dPoint.PressureLoss.ToString(), unit = "19001" },
                        new DAVAttributeDTO { name = "soundLevel", value = _dPoint.SoundLevel.ToString(), unit = "25002" }
                    },
                    lineasBIM = _GEOLines,
                    dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => nwCod.StartsWith(x.Type)))),
                    longDescription = _longDescription,
                    cadGeometryVariables = DataPointCurves.Variables(_Parameter, (name, value) => new DAVVariableGeoDTO { name = name, value = value })
                };

                if (withBIMTrimble)
                    export.componentType = "airOutlet";

                using (var MS = new MemoryStream())
                {
                    using (var sw = new StreamWriter(MS, Encoding.UTF8))
                    {
                        new XmlSerializer(typeof(DAVExportDTO)).Serialize(sw, export);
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
