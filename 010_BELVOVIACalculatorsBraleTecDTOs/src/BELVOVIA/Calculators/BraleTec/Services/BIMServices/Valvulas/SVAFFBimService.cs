/*
 * Produces the BIM export XML for one SVAFF valve data point. Setting dPoint resets the cached
 * description, loads the matching parameter record and the geometry text. CreateExport then probes
 * the valve calculator for the lowest and highest sound levels that give a result, so that
 * LimitesUno yields one air-flow range. That range becomes eight calculations, CreateOutComes runs
 * each one back through the calculator to collect pressure loss and sound level, and the whole
 * export is serialized to a UTF-8 XML string.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.AttributesDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.ExportsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.OutcomesDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.SettingsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs;
using BELVOVIA.Calculators.SoldeVo.Valvulas;
using BELVOVIA.Calculators.SoldeVo.Valvulas.DTOs;
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using System.Xml.Serialization;
using DataArraysDTOs = BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs;
using DataPointsDTOs = BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs;

namespace BELVOVIA.Calculators.BraleTec.Services.BIMServices.Valvulas
{
    public class SVAFFBimService : BimService<SVAFFLimitDTO, SVAFFCalculationDTO, AirUnitsDTO, DataArraysDTOs.SVAFFDataArrayDTO, SVAFFlimitsDTO, SVAFFVariableGeoDTO, SVAFFParameterDTO, SVAFFParametersDTO>, ISVAFFBimService
    {
        /// <summary>
        /// Replaced by a fresh SVAFF before every calculator query in CreateOutComes and
        /// LimitesUno, so no input from an earlier query carries over.
        /// </summary>
        private IValvulas _SLdlVAL;
        private string _idioma;
        /// <summary>
        /// Must be set before GEOFileName, CreateOutComes, CreateExport or LimitesUno, all of which
        /// read it.
        /// </summary>
        private DataPointsDTOs.SVAFFDataPointDTO _dPoint;
        /// <summary>
        /// The data point's Type, used as the code passed to the calculator and as the key for
        /// parameters and geometry.
        /// </summary>
        private string _newCode;
        /// <summary>
        /// Supplies the CAD geometry variables in CreateExport; it is null when no parameter Type
        /// contains the code prefix.
        /// </summary>
        private SVAFFParameterDTO _Parameter;

        public string idioma
        {
            get { return _idioma; }
            // Updates only the current calculator instance; later fresh instances copy _idioma
            // when they are created.
            set { _idioma = value; _SLdlVAL.Idioma = _idioma; }
        }

        public DataPointsDTOs.SVAFFDataPointDTO dPoint
        {
            get { return _dPoint; }
            // The order matters: the description is cleared so CreateOutComes refills it, the code
            // is taken from Type, and then parameters are loaded and matched on the code's first
            // nine characters. Substring throws if the code is shorter than nine. The geometry is
            // loaded last, because GEOFileName reads _dPoint.
            set { _dPoint = value; _longDescription = null; _newCode = _dPoint.Type; ChargeParameters(_RutaPARAMETERS + "Valvulas.SVAFFParameters.xml"); _Parameter = GetOneParameters(x => x.Type.Contains(_newCode.Substring(0, 9) ?? "")); _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode)); }
        }

        /// <summary>
        /// The base constructor deserializes the SVAFF limits before this body creates the
        /// calculator.
        /// </summary>
        public SVAFFBimService() : base("BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Valvulas.SVAFFLimits.xml")
        {
            _SLdlVAL = new SVAFF();
        }

        public override string GEOFileName(string nwCod)
        {
            string[] _nwCod = nwCod.Split('-');
            // Only the first dash-separated segment of the code is kept, and the last slot depends
            // on Options. For example, code "A-1-2" with Options "ER" gives "A-x-x-ER", and the
            // resource name ends in "Valvulas.SVAFF.A-x-x-ER.vdi".
            string _GeoName = string.Format("{0}-{1}-{2}-{3}", _nwCod[0], "x", "x", _dPoint.Options.Equals("ER") ? "ER" : "x");
            return string.Format(_RutaGEO + "Valvulas.SVAFF.{0}.vdi", _GeoName);
        }

        public override IEnumerable<SVAFFCalculationDTO> CreateCalculators(SVAFFLimitDTO Limit)
        {
            // This overload leaves DS unset, while CreateOutComes parses DS, so only the list
            // overload's output suits CreateOutComes.
            double _min = Double.Parse(Limit.Min);
            double _max = Double.Parse(Limit.Max);
            List<SVAFFCalculationDTO> calculations = new List<SVAFFCalculationDTO>();
            for (int i = 0; i <= 7; i++)
            {
                calculations.Add(new SVAFFCalculationDTO
                {
                    Type = Limit.Type,
                    AirFlow = (int)Math.Round(_min + ((_max - _min) / 7) * i, 0)
                });
            }
            return calculations;
        }

        /// <summary>
        /// Copies DS from each limit, which CreateOutComes needs to set the gap and to pick the
        /// setting.
        /// </summary>
        public override IEnumerable<SVAFFCalculationDTO> CreateCalculators(IEnumerable<SVAFFLimitDTO> Limits)
        {
            List<SVAFFCalculationDTO> calculations = new List<SVAFFCalculationDTO>();
            foreach (var dato in Limits)
            {
                SVAFFLimitDTO Limit = (SVAFFLimitDTO)dato;
                double _min = Double.Parse(Limit.Min);
                double _max = Double.Parse(Limit.Max);
                for (int i = 0; i <= 7; i++)
                {
                    calculations.Add(new SVAFFCalculationDTO
                    {
                        Type = Limit.Type,
                        DS = Limit.DS,
                        AirFlow = (int)Math.Round(_min + ((_max - _min) / 7) * i, 0)
                    });
                }
            }
            return calculations;
        }

        public override DataArraysDTOs.SVAFFDataArrayDTO CreateOutComes(IEnumerable<SVAFFCalculationDTO> Calculations)
        {
            // A single setting whose name is the data point's gap width as text.
            SVAFFSettingDTO[] _settings = new[] { new SVAFFSettingDTO { name = _dPoint.GapWidth.ToString(), OutComes = new List<SVAFFOutcomeDTO>() } }.ToArray();

            DataArraysDTOs.SVAFFDataArrayDTO OutComes = new DataArraysDTOs.SVAFFDataArrayDTO
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new AirUnitsDTO(),
                airflowMinMax = string.Format("{0};{1}", Calculations.Min(cal => cal.AirFlow), Calculations.Max(cal => cal.AirFlow)),
                Settings = _settings
            };

            foreach (SVAFFCalculationDTO Calculation in Calculations)
            {
                // A new calculator per calculation, loaded with that calculation's air flow and
                // gap.
                _SLdlVAL = new SVAFF();
                _SLdlVAL.Idioma = _idioma;
                _SLdlVAL.TIPO = "SVAFF";
                _SLdlVAL.NW = _dPoint.NW;
                _SLdlVAL.NWx = 0;
                _SLdlVAL.Separa = double.Parse(Calculation.DS);
                _SLdlVAL.OPC = "";
                _SLdlVAL.VZU = Calculation.AirFlow;
                _SLdlVAL.LWA = 0;
                _SLdlVAL.APT = 0;
                _SLdlVAL.NuevoCodigo = _newCode;
                _SLdlVAL.misModelos();
                foreach (var OutCome in _SLdlVAL.getValvulas)
                {
                    // The long description comes from the first result that has one and is kept
                    // until the data point changes.
                    if (string.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = OutCome.TEXTO;
                    }
                    // Each result goes to the first setting whose name contains the calculation's
                    // DS. This depends on the DS text appearing in the gap-width name set above.
                    OutComes.Settings.FirstOrDefault(x => x.name.Contains(Calculation.DS)).OutComes.Add(new SVAFFOutcomeDTO
                    {
                        Type = Calculation.Type,
                        AirFlow = Calculation.AirFlow,
                        PressureLoss = (int)OutCome.APT,
                        SoundLevel = OutCome.LWA
                    });
                }
            }

            return OutComes;
        }

        public override string CreateExport(string nwCod)
        {
            try
            {
                SVAFFExportDTO Exp = new SVAFFExportDTO();
                Exp.orderCode = nwCod;
                Exp.attributes = new[]
                {
                    new SVAFFAttributeDTO
                    {
                        name = "airFlow",
                        value = dPoint.AirFlow.ToString(),
                        unit = "15001"
                    },
                    new SVAFFAttributeDTO
                    {
                        name = "pressureDiff",
                        value = dPoint.PressureLoss.ToString(),
                        unit = "19001"
                    },
                    new SVAFFAttributeDTO
                    {
                        name = "soundLevel",
                        value = dPoint.SoundLevel.ToString(),
                        unit = "25002"
                    }
                }.ToList();
                Exp.lineasBIM = _GEOLines;
                // Runs in this order: LimitesUno finds the range, CreateCalculators spreads it
                // into eight points, and CreateOutComes evaluates them.
                Exp.dataArray = CreateOutComes(CreateCalculators(LimitesUno()));
                // Read only after CreateOutComes, because that call is what fills
                // _longDescription.
                Exp.longDescription = _longDescription;
                // The componentType element is set only in Trimble mode.
                if (withBIMTrimble)
                {
                    Exp.componentType = "airOutlet";
                }
                // Uses the parameter record that the dPoint setter picked, so dPoint must be set
                // first.
                Exp.cadGeometryVariables = new[]
                {
                    new SVAFFVariableGeoDTO
                    {
                        name = "NW",
                        value = _Parameter.NW.ToString()
                    },
                    new SVAFFVariableGeoDTO
                    {
                        name = "DD",
                        value = _Parameter.DD.ToString()
                    },
                    new SVAFFVariableGeoDTO
                    {
                        name = "H",
                        value = _Parameter.H.ToString()
                    },
                    new SVAFFVariableGeoDTO
                    {
                        name = "A",
                        value = _Parameter.A.ToString()
                    },
                    new SVAFFVariableGeoDTO
                    {
                        name = "DC",
                        value = _Parameter.DC.ToString()
                    }
                }.ToList();

                // The export is serialized through a UTF-8 writer into memory, and the buffer is
                // decoded back into a string.
                using (MemoryStream memoryStream = new MemoryStream())
                {
                    using (StreamWriter writer = new StreamWriter(memoryStream, Encoding.UTF8))
                    {
                        XmlSerializer bimXmlSerializer = new XmlSerializer(typeof(SVAFFExportDTO));
                        bimXmlSerializer.Serialize(writer, Exp);
                        memoryStream.Position = 0;
                        return Encoding.UTF8.GetString(memoryStream.ToArray());
                    }
                }
            }
            catch (Exception)
            {
                // Any failure in building or serializing surfaces as an Exception with message
                // "BIM", without the original as its inner exception.
                throw new Exception("BIM");
            }
        }

        /// <summary>
        /// Finds the air-flow range that the calculator accepts at the data point's gap by probing
        /// sound levels 1 to 45.
        /// </summary>
        public IEnumerable<SVAFFLimitDTO> LimitesUno()
        {
            List<SVAFFLimitDTO> limits = new List<SVAFFLimitDTO>();
            try
            {
                ValvulaDTO Min = new ValvulaDTO();
                ValvulaDTO Max = new ValvulaDTO();

                // Scans upward; the first level with any result gives the minimum, taken from that
                // result's VZU.
                for (int i = 1; i <= 45; i++)
                {
                    _SLdlVAL = new SVAFF();
                    _SLdlVAL.Idioma = _idioma;
                    _SLdlVAL.TIPO = "SVAFF";
                    _SLdlVAL.NW = _dPoint.NW;
                    _SLdlVAL.NWx = 0;
                    _SLdlVAL.Separa = _dPoint.GapWidth;
                    _SLdlVAL.OPC = "";
                    _SLdlVAL.LWA = i;
                    _SLdlVAL.NuevoCodigo = _newCode;
                    _SLdlVAL.misModelos();

                    if (_SLdlVAL.getValvulas.Count > 0)
                    {
                        Min = _SLdlVAL.getValvulas[0];
                        break;
                    }
                }

                // Scans downward from 45; the first level with a result gives the maximum.
                for (int i = 45; i >= 1; i--)
                {
                    _SLdlVAL = new SVAFF();
                    _SLdlVAL.Idioma = _idioma;
                    _SLdlVAL.TIPO = "SVAFF";
                    _SLdlVAL.NW = _dPoint.NW;
                    _SLdlVAL.NWx = 0;
                    _SLdlVAL.Separa = _dPoint.GapWidth;
                    _SLdlVAL.OPC = "";
                    _SLdlVAL.LWA = i;
                    _SLdlVAL.NuevoCodigo = _newCode;
                    _SLdlVAL.misModelos();
                    if (_SLdlVAL.getValvulas.Count > 0)
                    {
                        Max = _SLdlVAL.getValvulas[0];
                        break;
                    }
                }

                // Builds one limit whose Type is "TIPO-NW" and whose DS is SEPARA from the maximum
                // result, with Min and Max taken from the two VZU values.
                limits.Add(new SVAFFLimitDTO
                {
                    Type = Max.TIPO.ToString() + "-" + Max.NW.ToString(),
                    DS = Max.SEPARA.ToString(),
                    Min = Min.VZU.ToString(),
                    Max = Max.VZU.ToString()
                });
            }
            catch (Exception)
            {
            }
            // If any exception occurs, the list comes back empty. Then CreateOutComes fails on Min
            // and Max, and CreateExport reports "BIM".
            return limits;
        }
    }
}
