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
    /// Builds the BIM export of a IKA air diffuser from the calculated row in dPoint: its air flow,
    /// pressure loss and sound level, the IKA calculator's curves over the model's limits, the
    /// geometry variables of its parameter row and its geometry.
    /// </summary>
    public class IKABimService : BimService<IKALimitDTO, IKACalculationDTO, AirUnitsDTO, IKADataArrayDTO, IKAlimitsDTO, IKAVariableGeoDTO, IKAParameterDTO, IKAParametersDTO>
    {
        #region Campos
        private string _idioma;
        private IKADataPointDTO _dPoint;
        private string _newCode;
        private IKAParameterDTO _Parameter;
        private IIKA _IKA;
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
        public IKADataPointDTO dPoint
        {
            get { return _dPoint; }
            set
            {
                _dPoint = value;
                _longDescription = null;
                _newCode = _dPoint.Type;
                ChargeParameters(_RutaPARAMETERS + @"Difusores.IKAParameters.xml");
                _Parameter = DataPointCurves.ParameterOf(_Parameters, _newCode);
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }
        #endregion

        #region Constructor
        public IKABimService() : base(@"BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Difusores.IKALimits.xml")
        {
        }
        #endregion

        #region Métodos
        public override string GEOFileName(string nwCod)
        {
            return _RutaGEO + @"Difusores.IKA.vdi";
        }

        /// <summary>
        /// One setting, "100", with the pressure loss and sound level that the IKA calculator gives at
        /// each air flow for the row's spigot and temperature, the damper open.
        /// </summary>
        public override IKADataArrayDTO CreateOutComes(IEnumerable<IKACalculationDTO> Calculations)
        {
            var dataArray = new IKADataArrayDTO
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new AirUnitsDTO(),
                airflowMinMax = $"{Calculations.Min(cal => cal.AirFlow)};{Calculations.Max(cal => cal.AirFlow)}",
                Settings = new[]
                {
                    new IKASettingDTO { name = "100", OutComes = new List<IKAOutcomeDTO>() }
                }
            };
            foreach (var item in Calculations)
            {
                _IKA = new clsIKA();
                _IKA.Idioma = _idioma;
                _IKA.TIPO = item.Model;
                _IKA.NW = int.Parse(item.NW);
                _IKA.NWx = 0;
                // Plain IKA's row carries an empty SAK; the screen's button for it sends NO.
                _IKA.Sak = string.IsNullOrEmpty(_dPoint.SAK) ? "NO" : _dPoint.SAK;
                // The screen's damper, open: the row's OpenDamper carries its DS column, not its damper.
                _IKA.Compuerta = "100";
                _IKA.Temperatura = _dPoint.Temperature;
                // The screen's ceiling for the temperature: with ceiling when cooling (F).
                _IKA.Techo = "F".Contains(_dPoint.Temperature) ? "SI" : "NO";
                _IKA.VZU = item.AirFlow;
                _IKA.LWA = 0;
                _IKA.APT = 0;
                _IKA.X = 0;
                _IKA.Vmax = 0;
                _IKA.Atoh = 0;
                _IKA.Yh = 0;
                _IKA.I = 0;
                _IKA.Tv = 0;
                _IKA.NuevoCodigo = _newCode;
                _IKA.misModelos();
                foreach (var diffuser in _IKA.getDifusores)
                {
                    if (string.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = diffuser.TEXTO;
                    }
                    dataArray.Settings[0].OutComes.Add(new IKAOutcomeDTO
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
        /// The limits are those of the code's size (TYP "IKA-160"). Any failure, such as a code without
        /// limits or parameters, is reported as a "BIM" exception.
        /// </summary>
        public override string CreateExport(string nwCod)
        {
            string output;
            try
            {
                var export = new IKAExportDTO
                {
                    orderCode = nwCod,
                    attributes = new List<IKAAttributeDTO>
                    {
                        new IKAAttributeDTO { name = "airFlow", value = _dPoint.AirFlow.ToString(), unit = "15001" },
                        new IKAAttributeDTO { name = "pressureDiff", value = _dPoint.PressureLoss.ToString(), unit = "19001" },
                        new IKAAttributeDTO { name = "soundLevel", value = _dPoint.SoundLevel.ToString(), unit = "25002" }
                    },
                    lineasBIM = _GEOLines,
                    dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => x.Type == nwCod.Substring(0, 7)))),
                    longDescription = _longDescription,
                    cadGeometryVariables = DataPointCurves.Variables(_Parameter, (name, value) => new IKAVariableGeoDTO { name = name, value = value })
                };

                if (withBIMTrimble)
                    export.componentType = "airOutlet";

                using (var MS = new MemoryStream())
                {
                    using (var sw = new StreamWriter(MS, Encoding.UTF8))
                    {
                        new XmlSerializer(typeof(IKAExportDTO)).Serialize(sw, export);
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
