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
    /// Builds the BIM export of a LWD air diffuser from the calculated row in dPoint: its air flow,
    /// pressure loss and sound level, the LWD calculator's curves over the model's limits, the
    /// geometry variables of its parameter row and its geometry.
    /// </summary>
    public class LWDBimService : BimService<LWDLimitDTO, LWDCalculationDTO, AirUnitsDTO, LWDDataArrayDTO, LWDlimitsDTO, LWDVariableGeoDTO, LWDParameterDTO, LWDParametersDTO>
    {
        #region Campos
        private string _idioma;
        private LWDDataPointDTO _dPoint;
        private string _newCode;
        private LWDParameterDTO _Parameter;
        private ILWD _LWD;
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
        public LWDDataPointDTO dPoint
        {
            get { return _dPoint; }
            set
            {
                _dPoint = value;
                _longDescription = null;
                _newCode = _dPoint.Type;
                ChargeParameters(_RutaPARAMETERS + @"Difusores.LWDParameters.xml");
                _Parameter = DataPointCurves.ParameterOf(_Parameters, _newCode);
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }
        #endregion

        #region Constructor
        public LWDBimService() : base(@"BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Difusores.LWDLimits.xml")
        {
        }
        #endregion

        #region Métodos
        public override string GEOFileName(string nwCod)
        {
            return _RutaGEO + @"Difusores.LWD.vdi";
        }

        /// <summary>
        /// One setting, "100", with the pressure loss and sound level that the LWD calculator gives at
        /// each air flow for the row's length, height, ceiling, spigot and air jet, the damper open.
        /// </summary>
        public override LWDDataArrayDTO CreateOutComes(IEnumerable<LWDCalculationDTO> Calculations)
        {
            var dataArray = new LWDDataArrayDTO
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new AirUnitsDTO(),
                airflowMinMax = $"{Calculations.Min(cal => cal.AirFlow)};{Calculations.Max(cal => cal.AirFlow)}",
                Settings = new[]
                {
                    new LWDSettingDTO { name = "100", OutComes = new List<LWDOutcomeDTO>() }
                }
            };
            foreach (var item in Calculations)
            {
                _LWD = new clsLWD();
                _LWD.Idioma = _idioma;
                _LWD.TIPO = "LWD";
                _LWD.L = _dPoint.L;
                _LWD.H = _dPoint.H;
                // The screen's damper, open: the row's OpenDamper carries its DS column, not its damper.
                _LWD.Compuerta = "100";
                _LWD.Vena = _dPoint.AirJet;
                _LWD.Techo = _dPoint.CeilingInfluence;
                _LWD.Sak = _dPoint.Spigot;
                _LWD.VZU = item.AirFlow;
                _LWD.LWA = 0;
                _LWD.APT = 0;
                _LWD.X = 0;
                _LWD.Vmax = 0;
                _LWD.Atok = 0;
                _LWD.Xkr = 0;
                _LWD.I = 0;
                _LWD.Tv = 0;
                _LWD.NuevoCodigo = _newCode;
                _LWD.misModelos();
                foreach (var diffuser in _LWD.getDifusores)
                {
                    if (string.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = diffuser.TEXTO;
                    }
                    dataArray.Settings[0].OutComes.Add(new LWDOutcomeDTO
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
        /// The limits are those of the row's length and height (TYP "LWD-0600-0100"). Any failure, such
        /// as a code without limits or parameters, is reported as a "BIM" exception.
        /// </summary>
        public override string CreateExport(string nwCod)
        {
            string output;
            try
            {
                var export = new LWDExportDTO
                {
                    orderCode = nwCod,
                    attributes = new List<LWDAttributeDTO>
                    {
                        new LWDAttributeDTO { name = "airFlow", value = _dPoint.AirFlow.ToString(), unit = "15001" },
                        new LWDAttributeDTO { name = "pressureDiff", value = _dPoint.PressureLoss.ToString(), unit = "19001" },
                        new LWDAttributeDTO { name = "soundLevel", value = _dPoint.SoundLevel.ToString(), unit = "25002" }
                    },
                    lineasBIM = _GEOLines,
                    dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => x.Type == $"LWD-{_dPoint.L:0000}-{_dPoint.H:0000}"))),
                    longDescription = _longDescription,
                    cadGeometryVariables = DataPointCurves.Variables(_Parameter, (name, value) => new LWDVariableGeoDTO { name = name, value = value })
                };

                if (withBIMTrimble)
                    export.componentType = "airOutlet";

                using (var MS = new MemoryStream())
                {
                    using (var sw = new StreamWriter(MS, Encoding.UTF8))
                    {
                        new XmlSerializer(typeof(LWDExportDTO)).Serialize(sw, export);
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
