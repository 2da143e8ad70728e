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
    /// Builds the BIM export of a IDA air diffuser from the calculated row in dPoint: its air flow,
    /// pressure loss and sound level, the IDA calculator's curves over the model's limits, the
    /// geometry variables of its parameter row and its geometry.
    /// </summary>
    public class IDABimService : BimService<IDALimitDTO, IDACalculationDTO, AirUnitsDTO, IDADataArrayDTO, IDAlimitsDTO, IDAVariableGeoDTO, IDAParameterDTO, IDAParametersDTO>
    {
        #region Campos
        private string _idioma;
        private IDADataPointDTO _dPoint;
        private string _newCode;
        private IDAParameterDTO _Parameter;
        private IIDA _IDA;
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
        public IDADataPointDTO dPoint
        {
            get { return _dPoint; }
            set
            {
                _dPoint = value;
                _longDescription = null;
                _newCode = _dPoint.Type;
                ChargeParameters(_RutaPARAMETERS + @"Difusores.IDAParameters.xml");
                _Parameter = DataPointCurves.ParameterOf(_Parameters, _newCode);
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }
        #endregion

        #region Constructor
        public IDABimService() : base(@"BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Difusores.IDALimits.xml")
        {
        }
        #endregion

        #region Métodos
        public override string GEOFileName(string nwCod)
        {
            return _RutaGEO + @"Difusores.IDA.vdi";
        }

        /// <summary>
        /// One setting, "100", with the pressure loss and sound level that the IDA calculator gives at
        /// each air flow for the code's execution and air, the row's temperature, the damper open.
        /// </summary>
        public override IDADataArrayDTO CreateOutComes(IEnumerable<IDACalculationDTO> Calculations)
        {
            var dataArray = new IDADataArrayDTO
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new AirUnitsDTO(),
                airflowMinMax = $"{Calculations.Min(cal => cal.AirFlow)};{Calculations.Max(cal => cal.AirFlow)}",
                Settings = new[]
                {
                    new IDASettingDTO { name = "100", OutComes = new List<IDAOutcomeDTO>() }
                }
            };
            var code = _newCode.Split('-');
            foreach (var item in Calculations)
            {
                _IDA = new clsIDA();
                _IDA.Idioma = _idioma;
                _IDA.TIPO = code[0] + "-" + code[1];
                _IDA.NW = int.Parse(item.NW);
                _IDA.NWx = 0;
                _IDA.Aire = item.Air;
                // The screen's damper, open: the row's OpenDamper carries its DS column, not its damper.
                _IDA.Compuerta = "100";
                _IDA.Temperatura = _dPoint.Temperature;
                // The screen's ceiling: none for vertical supply (ZV).
                _IDA.Techo = code[2] == "ZV" ? "NO" : "SI";
                _IDA.VZU = item.AirFlow;
                _IDA.LWA = 0;
                _IDA.APT = 0;
                _IDA.X = 0;
                _IDA.Vmax = 0;
                _IDA.Atoh = 0;
                _IDA.Atok = 0;
                _IDA.Xkr = 0;
                _IDA.Yh = 0;
                _IDA.I = 0;
                _IDA.Tv = 0;
                _IDA.NuevoCodigo = _newCode;
                _IDA.misModelos();
                foreach (var diffuser in _IDA.getDifusores)
                {
                    if (string.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = diffuser.TEXTO;
                    }
                    dataArray.Settings[0].OutComes.Add(new IDAOutcomeDTO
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
        /// The limits are those of the code's size and air (TYP "IDA-160-Z"; extract when the code's
        /// air is AA). Any failure, such as a code without limits or parameters, is reported as a "BIM"
        /// exception.
        /// </summary>
        public override string CreateExport(string nwCod)
        {
            string output;
            try
            {
                var export = new IDAExportDTO
                {
                    orderCode = nwCod,
                    attributes = new List<IDAAttributeDTO>
                    {
                        new IDAAttributeDTO { name = "airFlow", value = _dPoint.AirFlow.ToString(), unit = "15001" },
                        new IDAAttributeDTO { name = "pressureDiff", value = _dPoint.PressureLoss.ToString(), unit = "19001" },
                        new IDAAttributeDTO { name = "soundLevel", value = _dPoint.SoundLevel.ToString(), unit = "25002" }
                    },
                    lineasBIM = _GEOLines,
                    dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => x.Type == "IDA-" + nwCod.Split('-')[3] + (nwCod.Split('-')[2] == "AA" ? "-A" : "-Z")))),
                    longDescription = _longDescription,
                    cadGeometryVariables = DataPointCurves.Variables(_Parameter, (name, value) => new IDAVariableGeoDTO { name = name, value = value })
                };

                if (withBIMTrimble)
                    export.componentType = "airOutlet";

                using (var MS = new MemoryStream())
                {
                    using (var sw = new StreamWriter(MS, Encoding.UTF8))
                    {
                        new XmlSerializer(typeof(IDAExportDTO)).Serialize(sw, export);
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
