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
    /// Builds the BIM export of a 4DE air diffuser from the calculated row in dPoint: its air flow,
    /// pressure loss and sound level, the 4DE calculator's curves over the model's limits, the
    /// geometry variables of its parameter row and its geometry.
    /// </summary>
    public class _4DEBimService : BimService<_4DELimitDTO, _4DECalculationDTO, AirUnitsDTO, _4DEDataArrayDTO, _4DELimitsDTO, _4DEVariableGeoDTO, _4DEParameterDTO, _4DEParametersDTO>, I4DEBimService
    {
        #region Campos
        private string _idioma;
        private _4DEDataPointDTO _dPoint;
        private string _newCode;
        private _4DEParameterDTO _Parameter;
        private I4DE _4DE;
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
        public _4DEDataPointDTO dPoint
        {
            get { return _dPoint; }
            set
            {
                _dPoint = value;
                _longDescription = null;
                _newCode = _dPoint.Type;
                ChargeParameters(_RutaPARAMETERS + @"Difusores.4DEParameters.xml");
                _Parameter = DataPointCurves.ParameterOf(_Parameters, _newCode);
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }
        #endregion

        #region Constructor
        public _4DEBimService() : base(@"BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Difusores.4DELimits.xml")
        {
        }
        #endregion

        #region Métodos
        public override string GEOFileName(string nwCod)
        {
            return _RutaGEO + @"Difusores.4DE.vdi";
        }

        /// <summary>
        /// One setting, "100", with the pressure loss and sound level that the 4DE calculator gives at
        /// each air flow for the row's air, air jet and slide, the damper open.
        /// </summary>
        public override _4DEDataArrayDTO CreateOutComes(IEnumerable<_4DECalculationDTO> Calculations)
        {
            var dataArray = new _4DEDataArrayDTO
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new AirUnitsDTO(),
                airflowMinMax = $"{Calculations.Min(cal => cal.AirFlow)};{Calculations.Max(cal => cal.AirFlow)}",
                Settings = new[]
                {
                    new _4DESettingDTO { name = "100", OutComes = new List<_4DEOutcomeDTO>() }
                }
            };
            foreach (var item in Calculations)
            {
                _4DE = new cls4DE();
                _4DE.Idioma = _idioma;
                _4DE.TIPO = item.Model;
                _4DE.NW = int.Parse(item.NW);
                _4DE.Aire = item.Air;
                _4DE.Lama = item.Air == "A" ? "" : _dPoint.AirJet;
                // The screen's damper, open: the row's OpenDamper carries its DS column, not its damper.
                _4DE.Compuerta = "100";
                _4DE.OPC = _dPoint.SSK == "SN" ? "SAK" : "SSK";
                _4DE.VZU = item.AirFlow;
                _4DE.LWA = 0;
                _4DE.APT = 0;
                _4DE.X = 0;
                _4DE.Y = 0;
                _4DE.Vmax = 0;
                _4DE.Atoh = 0;
                _4DE.Atok = 0;
                _4DE.Xkr = 0;
                _4DE.Yh = 0;
                _4DE.I = 0;
                _4DE.Tv = 0;
                _4DE.NuevoCodigo = _newCode;
                _4DE.misModelos();
                foreach (var diffuser in _4DE.getDifusores)
                {
                    if (string.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = diffuser.TEXTO;
                    }
                    dataArray.Settings[0].OutComes.Add(new _4DEOutcomeDTO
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
        /// The limits are those of the code's air and size (TYP "4DE-Z-250"). Any failure, such as a
        /// code without limits or parameters, is reported as a "BIM" exception.
        /// </summary>
        public override string CreateExport(string nwCod)
        {
            string output;
            try
            {
                var export = new _4DEExportDTO
                {
                    orderCode = nwCod,
                    attributes = new List<_4DEAttributeDTO>
                    {
                        new _4DEAttributeDTO { name = "airFlow", value = _dPoint.AirFlow.ToString(), unit = "15001" },
                        new _4DEAttributeDTO { name = "pressureDiff", value = _dPoint.PressureLoss.ToString(), unit = "19001" },
                        new _4DEAttributeDTO { name = "soundLevel", value = _dPoint.SoundLevel.ToString(), unit = "25002" }
                    },
                    lineasBIM = _GEOLines,
                    dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => x.Type == nwCod.Substring(0, 9)))),
                    longDescription = _longDescription,
                    cadGeometryVariables = DataPointCurves.Variables(_Parameter, (name, value) => new _4DEVariableGeoDTO { name = name, value = value })
                };

                if (withBIMTrimble)
                    export.componentType = "airOutlet";

                using (var MS = new MemoryStream())
                {
                    using (var sw = new StreamWriter(MS, Encoding.UTF8))
                    {
                        new XmlSerializer(typeof(_4DEExportDTO)).Serialize(sw, export);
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
