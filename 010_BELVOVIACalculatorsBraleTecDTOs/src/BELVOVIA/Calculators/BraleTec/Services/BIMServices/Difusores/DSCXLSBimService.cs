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
    /// Builds the BIM export of a DSCXLS air diffuser from the calculated row in dPoint: its air flow,
    /// pressure loss and sound level, the DSCXLS calculator's curves over the model's limits, the
    /// geometry variables of its parameter row and its geometry.
    /// </summary>
    public class DSCXLSBimService : BimService<DSCXLSLimitDTO, DSCXLSCalculationDTO, AirUnitsDTO, DSCXLSDataArrayDTO, DSCXLSlimitsDTO, DSCXLSVariableGeoDTO, DSCXLSParameterDTO, DSCXLSParametersDTO>
    {
        #region Campos
        private string _idioma;
        private DSCXLSDataPointDTO _dPoint;
        private string _newCode;
        private DSCXLSParameterDTO _Parameter;
        private IDSCXL _DSCXLS;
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
        public DSCXLSDataPointDTO dPoint
        {
            get { return _dPoint; }
            set
            {
                _dPoint = value;
                _longDescription = null;
                _newCode = _dPoint.Type;
                ChargeParameters(_RutaPARAMETERS + @"Difusores.DSCXLSParameters.xml");
                _Parameter = DataPointCurves.ParameterOf(_Parameters, _newCode);
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }
        #endregion

        #region Constructor
        public DSCXLSBimService() : base(@"BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Difusores.DSCXLSLimits.xml")
        {
        }
        #endregion

        #region Métodos
        public override string GEOFileName(string nwCod)
        {
            return _RutaGEO + @"Difusores.DSCXLS.vdi";
        }

        /// <summary>
        /// One setting, "100", with the pressure loss and sound level that the DSCXLS calculator gives
        /// at each air flow, with the row's length, air and blades, the damper open; one slot, and the plenum
        /// that the screen keeps in BIM mode (its message 992).
        /// </summary>
        public override DSCXLSDataArrayDTO CreateOutComes(IEnumerable<DSCXLSCalculationDTO> Calculations)
        {
            var dataArray = new DSCXLSDataArrayDTO
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new AirUnitsDTO(),
                airflowMinMax = $"{Calculations.Min(cal => cal.AirFlow)};{Calculations.Max(cal => cal.AirFlow)}",
                Settings = new[]
                {
                    new DSCXLSSettingDTO { name = "100", OutComes = new List<DSCXLSOutcomeDTO>() }
                }
            };
            var aire = _dPoint.AirThrow == "intake" ? "Z" : "A";
            foreach (var item in Calculations)
            {
                _DSCXLS = new clsDSCXLS();
                _DSCXLS.Idioma = _idioma;
                _DSCXLS.TIPO = "DSCXLS";
                _DSCXLS.Largo = _dPoint.L;
                _DSCXLS.Aire = aire;
                _DSCXLS.Lama = _dPoint.Blade;
                _DSCXLS.Ranura = 1;
                _DSCXLS.Sak = "SI";
                // The screen's damper, open: the row's OpenDamper carries its DS column (0), not
                // its damper.
                _DSCXLS.Compuerta = "100";
                _DSCXLS.VZU = item.AirFlow;
                _DSCXLS.LWA = 0;
                _DSCXLS.APT = 0;
                _DSCXLS.X = 0;
                _DSCXLS.Y = 0;
                _DSCXLS.Vmax = 0;
                _DSCXLS.Atok = 0;
                _DSCXLS.Xkr = 0;
                _DSCXLS.Atoh = 0;
                _DSCXLS.Yh = 0;
                _DSCXLS.I = 0;
                _DSCXLS.Tv = 0;
                _DSCXLS.NuevoCodigo = _newCode;
                _DSCXLS.misModelos();
                foreach (var diffuser in _DSCXLS.getDifusores)
                {
                    if (string.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = diffuser.TEXTO;
                    }
                    dataArray.Settings[0].OutComes.Add(new DSCXLSOutcomeDTO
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
        /// The limits are those of the row's air (TYP "DSCXLS-1-Z"), per metre of slot: the row's
        /// length scales them. Any failure, such as a code without limits or parameters, is
        /// reported as a "BIM" exception.
        /// </summary>
        public override string CreateExport(string nwCod)
        {
            string output;
            try
            {
                var export = new DSCXLSExportDTO
                {
                    orderCode = nwCod,
                    attributes = new List<DSCXLSAttributeDTO>
                    {
                        new DSCXLSAttributeDTO { name = "airFlow", value = _dPoint.AirFlow.ToString(), unit = "15001" },
                        new DSCXLSAttributeDTO { name = "pressureDiff", value = _dPoint.PressureLoss.ToString(), unit = "19001" },
                        new DSCXLSAttributeDTO { name = "soundLevel", value = _dPoint.SoundLevel.ToString(), unit = "25002" }
                    },
                    lineasBIM = _GEOLines,
                    dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => x.Type == "DSCXLS-1-" + (_dPoint.AirThrow == "intake" ? "Z" : "A")).Select(x => new DSCXLSLimitDTO
                    {
                        Type = x.Type,
                        Min = Math.Round(double.Parse(x.Min) * _dPoint.L / 1000).ToString(),
                        Max = Math.Round(double.Parse(x.Max) * _dPoint.L / 1000).ToString()
                    }))),
                    longDescription = _longDescription,
                    cadGeometryVariables = DataPointCurves.Variables(_Parameter, (name, value) => new DSCXLSVariableGeoDTO { name = name, value = value })
                };

                if (withBIMTrimble)
                    export.componentType = "airOutlet";

                using (var MS = new MemoryStream())
                {
                    using (var sw = new StreamWriter(MS, Encoding.UTF8))
                    {
                        new XmlSerializer(typeof(DSCXLSExportDTO)).Serialize(sw, export);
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
