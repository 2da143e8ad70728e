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
    /// Builds the BIM export of a 4DF air diffuser from the calculated row in dPoint: its air flow,
    /// pressure loss and sound level, the 4DF calculator's curves over the model's limits, the
    /// geometry variables of its parameter row and its geometry.
    /// </summary>
    public class _4DFBimService : BimService<_4DFLimitDTO, _4DFCalculationDTO, AirUnitsDTO, _4DFDataArrayDTO, _4DFLimitsDTO, _4DFVariableGeoDTO, _4DFParameterDTO, _4DFParametersDTO>, I4DFBimService
    {
        #region Campos
        private string _idioma;
        private _4DFDataPointDTO _dPoint;
        private string _newCode;
        private _4DFParameterDTO _Parameter;
        private I4DF _4DF;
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
        public _4DFDataPointDTO dPoint
        {
            get { return _dPoint; }
            set
            {
                _dPoint = value;
                _longDescription = null;
                _newCode = _dPoint.Type;
                ChargeParameters(_RutaPARAMETERS + @"Difusores.4DFParameters.xml");
                _Parameter = DataPointCurves.ParameterOf(_Parameters, _newCode);
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }
        #endregion

        #region Constructor
        public _4DFBimService() : base(@"BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Difusores.4DFLimits.xml")
        {
        }
        #endregion

        #region Métodos
        public override string GEOFileName(string nwCod)
        {
            return _RutaGEO + @"Difusores.4DF.vdi";
        }

        /// <summary>
        /// One setting, "100", with the pressure loss and sound level that the 4DF calculator gives at
        /// each air flow for the row's air, the damper open.
        /// </summary>
        public override _4DFDataArrayDTO CreateOutComes(IEnumerable<_4DFCalculationDTO> Calculations)
        {
            var dataArray = new _4DFDataArrayDTO
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new AirUnitsDTO(),
                airflowMinMax = $"{Calculations.Min(cal => cal.AirFlow)};{Calculations.Max(cal => cal.AirFlow)}",
                Settings = new[]
                {
                    new _4DFSettingDTO { name = "100", OutComes = new List<_4DFOutcomeDTO>() }
                }
            };
            foreach (var item in Calculations)
            {
                _4DF = new cls4DF();
                _4DF.Idioma = _idioma;
                _4DF.TIPO = item.Model;
                _4DF.NW = int.Parse(item.NW);
                _4DF.Aire = item.Air;
                // The screen's damper, open: the row's OpenDamper carries its DS column, not its damper.
                _4DF.Compuerta = "100";
                _4DF.VZU = item.AirFlow;
                _4DF.LWA = 0;
                _4DF.APT = 0;
                _4DF.X = 0;
                _4DF.Y = 0;
                _4DF.Vmax = 0;
                _4DF.Atoh = 0;
                _4DF.Atok = 0;
                _4DF.Xkr = 0;
                _4DF.Yh = 0;
                _4DF.I = 0;
                _4DF.Tv = 0;
                _4DF.NuevoCodigo = _newCode;
                _4DF.misModelos();
                foreach (var diffuser in _4DF.getDifusores)
                {
                    if (string.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = diffuser.TEXTO;
                    }
                    dataArray.Settings[0].OutComes.Add(new _4DFOutcomeDTO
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
        /// The limits are those of the code's air and size (TYP "4DF-Z-250"). Any failure, such as a
        /// code without limits or parameters, is reported as a "BIM" exception.
        /// </summary>
        public override string CreateExport(string nwCod)
        {
            string output;
            try
            {
                var export = new _4DFExportDTO
                {
                    orderCode = nwCod,
                    attributes = new List<_4DFAttributeDTO>
                    {
                        new _4DFAttributeDTO { name = "airFlow", value = _dPoint.AirFlow.ToString(), unit = "15001" },
                        new _4DFAttributeDTO { name = "pressureDiff", value = _dPoint.PressureLoss.ToString(), unit = "19001" },
                        new _4DFAttributeDTO { name = "soundLevel", value = _dPoint.SoundLevel.ToString(), unit = "25002" }
                    },
                    lineasBIM = _GEOLines,
                    dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => x.Type == nwCod.Substring(0, 9)))),
                    longDescription = _longDescription,
                    cadGeometryVariables = DataPointCurves.Variables(_Parameter, (name, value) => new _4DFVariableGeoDTO { name = name, value = value })
                };

                if (withBIMTrimble)
                    export.componentType = "airOutlet";

                using (var MS = new MemoryStream())
                {
                    using (var sw = new StreamWriter(MS, Encoding.UTF8))
                    {
                        new XmlSerializer(typeof(_4DFExportDTO)).Serialize(sw, export);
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
