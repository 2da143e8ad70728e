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
    /// Builds the BIM export of a CDD air diffuser from the calculated row in dPoint: its air flow,
    /// pressure loss and sound level, the CDD calculator's curves over the model's limits, the
    /// geometry variables of its parameter row and its geometry.
    /// </summary>
    public class CDDBimService : BimService<CDDLimitDTO, CDDCalculationDTO, AirUnitsDTO, CDDDataArrayDTO, CDDlimitsDTO, CDDVariableGeoDTO, CDDParameterDTO, CDDParametersDTO>, ICDDBimService
    {
        #region Campos
        private string _idioma;
        private CDDDataPointDTO _dPoint;
        private string _newCode;
        private CDDParameterDTO _Parameter;
        private ICDD _CDD;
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
        public CDDDataPointDTO dPoint
        {
            get { return _dPoint; }
            set
            {
                _dPoint = value;
                _longDescription = null;
                _newCode = _dPoint.Type;
                ChargeParameters(_RutaPARAMETERS + @"Difusores.CDDParameters.xml");
                _Parameter = DataPointCurves.ParameterOf(_Parameters, _newCode);
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }
        #endregion

        #region Constructor
        public CDDBimService() : base(@"BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Difusores.CDDLimits.xml")
        {
        }
        #endregion

        #region Métodos
        public override string GEOFileName(string nwCod)
        {
            return _RutaGEO + @"Difusores.CDD.vdi";
        }

        /// <summary>
        /// One setting, "100", with the pressure loss and sound level that the CDD calculator gives at
        /// each air flow for the row's flow range and drill pattern and the code's size and air, the
        /// damper open.
        /// </summary>
        public override CDDDataArrayDTO CreateOutComes(IEnumerable<CDDCalculationDTO> Calculations)
        {
            var dataArray = new CDDDataArrayDTO
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new AirUnitsDTO(),
                airflowMinMax = $"{Calculations.Min(cal => cal.AirFlow)};{Calculations.Max(cal => cal.AirFlow)}",
                Settings = new[]
                {
                    new CDDSettingDTO { name = "100", OutComes = new List<CDDOutcomeDTO>() }
                }
            };
            var code = _newCode.Split('-');
            foreach (var item in Calculations)
            {
                _CDD = new clsCDD();
                _CDD.Idioma = _idioma;
                _CDD.TIPO = code[0];
                _CDD.Caudal = _dPoint.AirVolume;
                _CDD.Montaje = _dPoint.DrillPattern;
                _CDD.Aire = item.Air;
                _CDD.NW = int.Parse(code[5]);
                // The screen's damper, open: the row's OpenDamper carries its DS column, not its damper.
                _CDD.Compuerta = "100";
                _CDD.VZU = item.AirFlow;
                _CDD.LWA = 0;
                _CDD.APT = 0;
                _CDD.X = 0;
                _CDD.Vmax = 0;
                _CDD.Atok = 0;
                _CDD.Xkr = 0;
                _CDD.I = 0;
                _CDD.Tv = 0;
                _CDD.NuevoCodigo = _newCode;
                _CDD.misModelos();
                foreach (var diffuser in _CDD.getDifusores)
                {
                    if (string.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = diffuser.TEXTO;
                    }
                    dataArray.Settings[0].OutComes.Add(new CDDOutcomeDTO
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
        /// The limits are those of the code's size and air (TYP "CDD-600-Z"). Any failure, such as a
        /// code without limits or parameters, is reported as a "BIM" exception.
        /// </summary>
        public override string CreateExport(string nwCod)
        {
            string output;
            try
            {
                var export = new CDDExportDTO
                {
                    orderCode = nwCod,
                    attributes = new List<CDDAttributeDTO>
                    {
                        new CDDAttributeDTO { name = "airFlow", value = _dPoint.AirFlow.ToString(), unit = "15001" },
                        new CDDAttributeDTO { name = "pressureDiff", value = _dPoint.PressureLoss.ToString(), unit = "19001" },
                        new CDDAttributeDTO { name = "soundLevel", value = _dPoint.SoundLevel.ToString(), unit = "25002" }
                    },
                    lineasBIM = _GEOLines,
                    dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => x.Type == "CDD-" + nwCod.Split('-')[5] + "-" + nwCod.Split('-')[4]))),
                    longDescription = _longDescription,
                    cadGeometryVariables = DataPointCurves.Variables(_Parameter, (name, value) => new CDDVariableGeoDTO { name = name, value = value })
                };

                if (withBIMTrimble)
                    export.componentType = "airOutlet";

                using (var MS = new MemoryStream())
                {
                    using (var sw = new StreamWriter(MS, Encoding.UTF8))
                    {
                        new XmlSerializer(typeof(CDDExportDTO)).Serialize(sw, export);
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
