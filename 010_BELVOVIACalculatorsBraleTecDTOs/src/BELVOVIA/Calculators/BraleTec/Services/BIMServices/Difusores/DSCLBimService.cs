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
    /// Builds the BIM export of a DSCL air diffuser from the calculated row in dPoint: its air flow,
    /// pressure loss and sound level, the DSCL calculator's curves over the model's limits, the
    /// geometry variables of its parameter row and its geometry.
    /// </summary>
    public class DSCLBimService : BimService<DSCLLimitDTO, DSCLCalculationDTO, AirUnitsDTO, DSCLDataArrayDTO, DSCLlimitsDTO, DSCLVariableGeoDTO, DSCLParameterDTO, DSCLParametersDTO>
    {
        #region Campos
        private string _idioma;
        private DSCLDataPointDTO _dPoint;
        private string _newCode;
        private DSCLParameterDTO _Parameter;
        private IDSCL _DSCL;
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
        public DSCLDataPointDTO dPoint
        {
            get { return _dPoint; }
            set
            {
                _dPoint = value;
                _longDescription = null;
                _newCode = _dPoint.Type;
                ChargeParameters(_RutaPARAMETERS + @"Difusores.DSCLParameters.xml");
                _Parameter = DataPointCurves.ParameterOf(_Parameters, _newCode);
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }
        #endregion

        #region Constructor
        public DSCLBimService() : base(@"BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Difusores.DSCLLimits.xml")
        {
        }
        #endregion

        #region Métodos
        public override string GEOFileName(string nwCod)
        {
            return _RutaGEO + @"Difusores.DSCL.vdi";
        }

        /// <summary>
        /// One setting, "100", with the pressure loss and sound level that the DSCL calculator gives
        /// at each air flow, with the row's length, air and blades, the damper open; one slot, and the plenum
        /// that the screen keeps in BIM mode (its message 992).
        /// </summary>
        public override DSCLDataArrayDTO CreateOutComes(IEnumerable<DSCLCalculationDTO> Calculations)
        {
            var dataArray = new DSCLDataArrayDTO
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new AirUnitsDTO(),
                airflowMinMax = $"{Calculations.Min(cal => cal.AirFlow)};{Calculations.Max(cal => cal.AirFlow)}",
                Settings = new[]
                {
                    new DSCLSettingDTO { name = "100", OutComes = new List<DSCLOutcomeDTO>() }
                }
            };
            var aire = _dPoint.AirThrow == "intake" ? "Z" : "A";
            foreach (var item in Calculations)
            {
                _DSCL = new clsDSCL();
                _DSCL.Idioma = _idioma;
                _DSCL.TIPO = "DSCL";
                _DSCL.Largo = _dPoint.L;
                _DSCL.Aire = aire;
                _DSCL.Lama = _dPoint.Blade;
                _DSCL.Ranura = 1;
                _DSCL.Sak = "SI";
                // The screen's damper, open: the row's OpenDamper carries its DS column (0), not
                // its damper.
                _DSCL.Compuerta = "100";
                _DSCL.VZU = item.AirFlow;
                _DSCL.LWA = 0;
                _DSCL.APT = 0;
                _DSCL.X = 0;
                _DSCL.Y = 0;
                _DSCL.Vmax = 0;
                _DSCL.Atok = 0;
                _DSCL.Xkr = 0;
                _DSCL.Atoh = 0;
                _DSCL.Yh = 0;
                _DSCL.I = 0;
                _DSCL.Tv = 0;
                _DSCL.NuevoCodigo = _newCode;
                _DSCL.misModelos();
                foreach (var diffuser in _DSCL.getDifusores)
                {
                    if (string.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = diffuser.TEXTO;
                    }
                    dataArray.Settings[0].OutComes.Add(new DSCLOutcomeDTO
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
        /// The limits are those of the row's air (TYP "DSCL-1-Z"), per metre of slot: the row's
        /// length scales them. Any failure, such as a code without limits or parameters, is
        /// reported as a "BIM" exception.
        /// </summary>
        public override string CreateExport(string nwCod)
        {
            string output;
            try
            {
                var export = new DSCLExportDTO
                {
                    orderCode = nwCod,
                    attributes = new List<DSCLAttributeDTO>
                    {
                        new DSCLAttributeDTO { name = "airFlow", value = _dPoint.AirFlow.ToString(), unit = "15001" },
                        new DSCLAttributeDTO { name = "pressureDiff", value = _dPoint.PressureLoss.ToString(), unit = "19001" },
                        new DSCLAttributeDTO { name = "soundLevel", value = _dPoint.SoundLevel.ToString(), unit = "25002" }
                    },
                    lineasBIM = _GEOLines,
                    dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => x.Type == "DSCL-1-" + (_dPoint.AirThrow == "intake" ? "Z" : "A")).Select(x => new DSCLLimitDTO
                    {
                        Type = x.Type,
                        Min = Math.Round(double.Parse(x.Min) * _dPoint.L / 1000).ToString(),
                        Max = Math.Round(double.Parse(x.Max) * _dPoint.L / 1000).ToString()
                    }))),
                    longDescription = _longDescription,
                    cadGeometryVariables = DataPointCurves.Variables(_Parameter, (name, value) => new DSCLVariableGeoDTO { name = name, value = value })
                };

                if (withBIMTrimble)
                    export.componentType = "airOutlet";

                using (var MS = new MemoryStream())
                {
                    using (var sw = new StreamWriter(MS, Encoding.UTF8))
                    {
                        new XmlSerializer(typeof(DSCLExportDTO)).Serialize(sw, export);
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
