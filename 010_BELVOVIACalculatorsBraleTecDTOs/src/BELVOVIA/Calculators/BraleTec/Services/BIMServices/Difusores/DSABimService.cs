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
    /// Builds the BIM export of a DSA air diffuser from the calculated row in dPoint: its air flow,
    /// pressure loss and sound level, the DSA calculator's curves over the model's limits, the
    /// geometry variables of its parameter row and its geometry.
    /// </summary>
    public class DSABimService : BimService<DSALimitDTO, DSACalculationDTO, AirUnitsDTO, DSADataArrayDTO, DSALimitsDTO, DSAVariableGeoDTO, DSAParameterDTO, DSAParametersDTO>
    {
        #region Campos
        private string _idioma;
        private DSADataPointDTO _dPoint;
        private string _newCode;
        private DSAParameterDTO _Parameter;
        private IDSA _DSA;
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
        public DSADataPointDTO dPoint
        {
            get { return _dPoint; }
            set
            {
                _dPoint = value;
                _longDescription = null;
                _newCode = _dPoint.Type;
                ChargeParameters(_RutaPARAMETERS + @"Difusores.DSAParameters.xml");
                _Parameter = DataPointCurves.ParameterOf(_Parameters, _newCode);
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }
        #endregion

        #region Constructor
        public DSABimService() : base(@"BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Difusores.DSALimits.xml")
        {
        }
        #endregion

        #region Métodos
        public override string GEOFileName(string nwCod)
        {
            return _RutaGEO + @"Difusores.DSA.vdi";
        }

        /// <summary>
        /// One setting, "100", with the pressure loss and sound level that the DSA calculator gives
        /// at each air flow for the row's slots, the damper open.
        /// </summary>
        public override DSADataArrayDTO CreateOutComes(IEnumerable<DSACalculationDTO> Calculations)
        {
            var dataArray = new DSADataArrayDTO
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new AirUnitsDTO(),
                airflowMinMax = $"{Calculations.Min(cal => cal.AirFlow)};{Calculations.Max(cal => cal.AirFlow)}",
                Settings = new[]
                {
                    new DSASettingDTO { name = "100", OutComes = new List<DSAOutcomeDTO>() }
                }
            };
            foreach (var item in Calculations)
            {
                _DSA = new clsDSA();
                _DSA.Idioma = _idioma;
                _DSA.TIPO = item.Model;
                _DSA.Ranura = _dPoint.Slots;
                // The screen's damper, open: the row's OpenDamper carries its DS column, not its
                // damper.
                _DSA.Compuerta = "100";
                // The screen's temperature when it opens.
                _DSA.Temperatura = "I";
                _DSA.VZU = item.AirFlow;
                _DSA.LWA = 0;
                _DSA.APT = 0;
                _DSA.Y = 0;
                _DSA.Vmax = 0;
                _DSA.Atoh = 0;
                _DSA.Yh = 0;
                _DSA.I = 0;
                _DSA.Tv = 0;
                _DSA.NuevoCodigo = _newCode;
                _DSA.misModelos();
                foreach (var diffuser in _DSA.getDifusores)
                {
                    if (string.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = diffuser.TEXTO;
                    }
                    dataArray.Settings[0].OutComes.Add(new DSAOutcomeDTO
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
        /// The limits are those of the code's execution and the row's slots at the calculator's
        /// length of 1000 mm (TYP "DSA-F0-01000-2"). Any failure, such as a code without limits or
        /// parameters, is reported as a "BIM" exception.
        /// </summary>
        public override string CreateExport(string nwCod)
        {
            string output;
            try
            {
                var export = new DSAExportDTO
                {
                    orderCode = nwCod,
                    attributes = new List<DSAAttributeDTO>
                    {
                        new DSAAttributeDTO { name = "airFlow", value = _dPoint.AirFlow.ToString(), unit = "15001" },
                        new DSAAttributeDTO { name = "pressureDiff", value = _dPoint.PressureLoss.ToString(), unit = "19001" },
                        new DSAAttributeDTO { name = "soundLevel", value = _dPoint.SoundLevel.ToString(), unit = "25002" }
                    },
                    lineasBIM = _GEOLines,
                    dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => x.Type == nwCod.Substring(0, 6) + "-01000-" + _dPoint.Slots))),
                    longDescription = _longDescription,
                    cadGeometryVariables = DataPointCurves.Variables(_Parameter, (name, value) => new DSAVariableGeoDTO { name = name, value = value })
                };

                if (withBIMTrimble)
                    export.componentType = "airOutlet";

                using (var MS = new MemoryStream())
                {
                    using (var sw = new StreamWriter(MS, Encoding.UTF8))
                    {
                        new XmlSerializer(typeof(DSAExportDTO)).Serialize(sw, export);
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
