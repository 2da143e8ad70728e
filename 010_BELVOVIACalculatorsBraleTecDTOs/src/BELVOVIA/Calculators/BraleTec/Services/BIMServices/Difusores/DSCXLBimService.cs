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
    /// Builds the BIM export of a DSCXL air diffuser from the calculated row in dPoint: its air flow,
    /// pressure loss and sound level, the DSCXL calculator's curves over the model's limits, the
    /// geometry variables of its parameter row and its geometry.
    /// </summary>
    public class DSCXLBimService : BimService<DSCXLLimitDTO, DSCXLCalculationDTO, AirUnitsDTO, DSCXLDataArrayDTO, DSCXLlimitsDTO, DSCXLVariableGeoDTO, DSCXLParameterDTO, DSCXLParametersDTO>
    {
        #region Campos
        private string _idioma;
        private DSCXLDataPointDTO _dPoint;
        private string _newCode;
        private DSCXLParameterDTO _Parameter;
        private IDSCXL _DSCXL;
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
        public DSCXLDataPointDTO dPoint
        {
            get { return _dPoint; }
            set
            {
                _dPoint = value;
                _longDescription = null;
                _newCode = _dPoint.Type;
                ChargeParameters(_RutaPARAMETERS + @"Difusores.DSCXLParameters.xml");
                _Parameter = DataPointCurves.ParameterOf(_Parameters, _newCode);
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }
        #endregion

        #region Constructor
        public DSCXLBimService() : base(@"BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Difusores.DSCXLLimits.xml")
        {
        }
        #endregion

        #region Métodos
        public override string GEOFileName(string nwCod)
        {
            return _RutaGEO + @"Difusores.DSCXL.vdi";
        }

        /// <summary>
        /// One setting, "100", with the pressure loss and sound level that the DSCXL calculator gives
        /// at each air flow, with the row's length, air and blades, the damper open; one slot, and the plenum
        /// that the screen keeps in BIM mode (its message 992).
        /// </summary>
        public override DSCXLDataArrayDTO CreateOutComes(IEnumerable<DSCXLCalculationDTO> Calculations)
        {
            var dataArray = new DSCXLDataArrayDTO
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new AirUnitsDTO(),
                airflowMinMax = $"{Calculations.Min(cal => cal.AirFlow)};{Calculations.Max(cal => cal.AirFlow)}",
                Settings = new[]
                {
                    new DSCXLSettingDTO { name = "100", OutComes = new List<DSCXLOutcomeDTO>() }
                }
            };
            var aire = _dPoint.AirThrow == "intake" ? "Z" : "A";
            foreach (var item in Calculations)
            {
                _DSCXL = new clsDSCXL();
                _DSCXL.Idioma = _idioma;
                _DSCXL.TIPO = "DSCXL";
                _DSCXL.Largo = _dPoint.L;
                _DSCXL.Aire = aire;
                _DSCXL.Lama = _dPoint.Blade;
                _DSCXL.Ranura = 1;
                _DSCXL.Sak = "SI";
                // The screen's damper, open: the row's OpenDamper carries its DS column (0), not
                // its damper.
                _DSCXL.Compuerta = "100";
                _DSCXL.VZU = item.AirFlow;
                _DSCXL.LWA = 0;
                _DSCXL.APT = 0;
                _DSCXL.X = 0;
                _DSCXL.Y = 0;
                _DSCXL.Vmax = 0;
                _DSCXL.Atok = 0;
                _DSCXL.Xkr = 0;
                _DSCXL.Atoh = 0;
                _DSCXL.Yh = 0;
                _DSCXL.I = 0;
                _DSCXL.Tv = 0;
                _DSCXL.NuevoCodigo = _newCode;
                _DSCXL.misModelos();
                foreach (var diffuser in _DSCXL.getDifusores)
                {
                    if (string.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = diffuser.TEXTO;
                    }
                    dataArray.Settings[0].OutComes.Add(new DSCXLOutcomeDTO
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
        /// The limits are those of the row's air (TYP "DSCXL-1-Z"), per metre of slot: the row's
        /// length scales them. Any failure, such as a code without limits or parameters, is
        /// reported as a "BIM" exception.
        /// </summary>
        public override string CreateExport(string nwCod)
        {
            string output;
            try
            {
                var export = new DSCXLExportDTO
                {
                    orderCode = nwCod,
                    attributes = new List<DSCXLAttributeDTO>
                    {
                        new DSCXLAttributeDTO { name = "airFlow", value = _dPoint.AirFlow.ToString(), unit = "15001" },
                        new DSCXLAttributeDTO { name = "pressureDiff", value = _dPoint.PressureLoss.ToString(), unit = "19001" },
                        new DSCXLAttributeDTO { name = "soundLevel", value = _dPoint.SoundLevel.ToString(), unit = "25002" }
                    },
                    lineasBIM = _GEOLines,
                    dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => x.Type == "DSCXL-1-" + (_dPoint.AirThrow == "intake" ? "Z" : "A")).Select(x => new DSCXLLimitDTO
                    {
                        Type = x.Type,
                        Min = Math.Round(double.Parse(x.Min) * _dPoint.L / 1000).ToString(),
                        Max = Math.Round(double.Parse(x.Max) * _dPoint.L / 1000).ToString()
                    }))),
                    longDescription = _longDescription,
                    cadGeometryVariables = DataPointCurves.Variables(_Parameter, (name, value) => new DSCXLVariableGeoDTO { name = name, value = value })
                };

                if (withBIMTrimble)
                    export.componentType = "airOutlet";

                using (var MS = new MemoryStream())
                {
                    using (var sw = new StreamWriter(MS, Encoding.UTF8))
                    {
                        new XmlSerializer(typeof(DSCXLExportDTO)).Serialize(sw, export);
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
