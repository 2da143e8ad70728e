/*
 * Builds a UTF-8 XML BIM export for one valve data point. Assigning dPoint reloads the geometry
 * parameters and GEO lines for its code, so it must be set before any other call. LimitesUno
 * probes the SVAFS model for the air flows at the lowest and highest sound levels that give a
 * result, and CreateCalculators spreads eight air-flow samples between them. CreateOutComes runs
 * the model once per sample and collects pressure loss and sound level, and CreateExport joins
 * these with the attributes and geometry variables. The _SLdlVAL field is replaced by a new model
 * instance on every run.
 */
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
using BELVOVIA.Calculators.BraleTec.Services.BIMServices;
using BELVOVIA.Calculators.SoldeVo.Valvulas;

using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.Services.BIMServices.Valvulas
{
    public class SVAFSBimService : BimService<SVAFSLimitDTO, SVAFSCalculationDTO, AirUnitsDTO, SVAFSDataArrayDTO, SVAFSlimitsDTO, SVAFSVariableGeoDTO, SVAFSParameterDTO, SVAFSParametersDTO>, ISVAFSBimService
    {
        /// <summary>
        /// Replaced with a fresh SVAFS before each model run, so the idioma setter reaches only the
        /// current instance; later runs copy _idioma into their new instances.
        /// </summary>
        private IValvulas _SLdlVAL;
        private string _idioma;
        public string idioma
        {
            get { return _idioma; }
            set { _idioma = value; _SLdlVAL.Idioma = value; }
        }
        private SVAFSDataPointDTO _dPoint;
        public SVAFSDataPointDTO dPoint
        {
            get { return _dPoint; }
            set { _dPoint = value;
                // Also clears _longDescription, so the next CreateOutComes takes the description
                // from the new point's first valve.
                _newCode = _dPoint.Type;
                _longDescription = null;
                ChargeParameters(_RutaPARAMETERS + "Valvulas.SVAFSParameters.xml");
                // The parameter is matched on characters 0–8 and 14–17 of the code, which must be
                // at least 18 characters or Substring throws; a code starting "ABCDEFGHI" with
                // "WXYZ" at 14–17 matches any parameter Type containing "ABCDEFGHIWXYZ".
                _Parameter = GetOneParameters(x => x.Type.Contains(_newCode.Substring(0, 9) + _newCode.Substring(14, 4)));
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }
        private string _newCode;
        private SVAFSParameterDTO _Parameter;
        /// <summary>
        /// The base class receives the embedded resource path of the limits file.
        /// </summary>
        public SVAFSBimService() : base("BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Valvulas.SVAFSLimits.xml")
        {
            _SLdlVAL = new SVAFS();
        }
        public override string GEOFileName(string nwCod)
        {
            // The code needs at least four dash-separated parts or partsCadena[3] throws; segments
            // 1 and 2 are replaced by "x", so "A-B-C-D" gives "Valvulas.SVAFS.A-x-x-D.vdi" under
            // _RutaGEO.
            var partsCadena = nwCod.Split('-');
            var NewFileName = string.Format("{0}-{1}-{2}-{3}", partsCadena[0], "x", "x", partsCadena[3]);
            var fileName = string.Format(_RutaGEO + "Valvulas.SVAFS.{0}.vdi", NewFileName);

            return fileName;
        }

        public override IEnumerable<SVAFSCalculationDTO> CreateCalculators(SVAFSLimitDTO Limit)
        {
            var airFlowMin = double.Parse(Limit.Min);
            var airFlowMax = double.Parse(Limit.Max);
            var calculators = new List<SVAFSCalculationDTO>();

            // Eight evenly spaced samples, i = 0..7 inclusive, rounded to whole numbers: Min 100
            // and Max 800 give a step of 100 and flows 100, 200, …, 800.
            for (int i = 0; i <= 7; i++)
            {
                calculators.Add(new SVAFSCalculationDTO()
                {
                    Type = Limit.Type,
                    AirFlow = (int)Math.Round((airFlowMin + (((airFlowMax - airFlowMin) / 7) * i)), 0)
                });
            }

            return calculators;
        }
        /// <summary>
        /// Unlike the single-limit overload, this one copies DS, which CreateOutComes parses as the
        /// spacing and uses to find the setting.
        /// </summary>
        public override IEnumerable<SVAFSCalculationDTO> CreateCalculators(IEnumerable<SVAFSLimitDTO> Limits)
        {
            var calculators = new List<SVAFSCalculationDTO>();

            foreach (SVAFSLimitDTO Limit in Limits)
            {
                var airFlowMin = double.Parse(Limit.Min);
                var airFlowMax = double.Parse(Limit.Max);

                for (int i = 0; i <= 7; i++)
                {
                    calculators.Add(new SVAFSCalculationDTO()
                    {
                        Type = Limit.Type,
                        DS = Limit.DS,
                        AirFlow = (int)Math.Round((airFlowMin + (((airFlowMax - airFlowMin) / 7) * i)), 0)
                    });
                }
            }

            return calculators;
        }
        public override SVAFSDataArrayDTO CreateOutComes(IEnumerable<SVAFSCalculationDTO> Calculations)
        {
            // Only one setting exists, named after the data point's gap width; every outcome is
            // filed under it.
            var settings = new SVAFSSettingDTO[]
            {
                new SVAFSSettingDTO()
                {
                    name = _dPoint.GapWidth.ToString(),
                    OutComes = new List<SVAFSOutcomeDTO>()
                }
            };

            var dataArray = new SVAFSDataArrayDTO()
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new AirUnitsDTO(),
                airflowMinMax = string.Format("{0};{1}", Calculations.Min(cal => cal.AirFlow), Calculations.Max(cal => cal.AirFlow)),
                Settings = settings
            };

            foreach (SVAFSCalculationDTO Calculation in Calculations)
            {
                // Each sample gets a new model whose VZU is the sample's air flow and whose
                // spacing comes from its DS; LWA and APT are set to zero before misModelos runs.
                _SLdlVAL = new SVAFS();
                _SLdlVAL.Idioma = _idioma;
                _SLdlVAL.TIPO = "SVAFS";
                _SLdlVAL.NW = _dPoint.NW;
                _SLdlVAL.NWx = 0;
                _SLdlVAL.Separa = double.Parse(Calculation.DS);
                _SLdlVAL.VZU = Calculation.AirFlow;
                _SLdlVAL.LWA = 0;
                _SLdlVAL.APT = 0;
                _SLdlVAL.NuevoCodigo = _newCode;

                _SLdlVAL.misModelos();

                foreach (var Valvula in _SLdlVAL.getValvulas)
                {
                    // The long description is taken from the first valve returned and is kept for
                    // the current data point; it is cleared whenever dPoint is assigned.
                    if (string.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = Valvula.TEXTO;
                    }

                    // A setting is picked when its name contains the sample's DS, so DS has to
                    // match the gap-width text; if none does, FirstOrDefault returns null and the
                    // Add below fails.
                    var setting = dataArray.Settings.FirstOrDefault(x => x.name.Contains(Calculation.DS));

                    setting.OutComes.Add(new SVAFSOutcomeDTO()
                    {
                        Type = Calculation.Type,
                        AirFlow = Calculation.AirFlow,
                        PressureLoss = (int)Valvula.APT,
                        SoundLevel = Valvula.LWA
                    });
                }
            }

            return dataArray;
        }
        public override string CreateExport(string nwCod)
        {
            string exportacion;
            try
            {
                var export = new SVAFSExportDTO();
                export.orderCode = nwCod;
                export.attributes = new List<SVAFSAttributeDTO>()
                {
                    new SVAFSAttributeDTO()
                    {
                        // The unit strings are passed through as given.
                        name = "airFlow",
                        value = dPoint.AirFlow.ToString(),
                        unit = "15001"
                    },
                    new SVAFSAttributeDTO()
                    {
                        name = "pressureDiff",
                        value = dPoint.PressureLoss.ToString(),
                        unit = "19001"
                    },
                    new SVAFSAttributeDTO()
                    {
                        name = "soundLevel",
                        value = dPoint.SoundLevel.ToString(),
                        unit = "25002"
                    }
                }.ToList();
                export.lineasBIM = _GEOLines;
                // Runs LimitesUno, then CreateCalculators, then CreateOutComes; this has to happen
                // before the next line, because CreateOutComes is what fills _longDescription.
                export.dataArray = CreateOutComes(CreateCalculators(LimitesUno()));

                export.longDescription = _longDescription;
                // withBIMTrimble comes from the base class; without it componentType stays unset.
                if (withBIMTrimble)
                {
                    export.componentType = "airOutlet";
                }
                // Values come from _Parameter, which the dPoint setter loaded.
                export.cadGeometryVariables = new List<SVAFSVariableGeoDTO>()
                {
                    new SVAFSVariableGeoDTO()
                    {
                        name = "NW",
                        value = _Parameter.NW.ToString(),
                    },
                    new SVAFSVariableGeoDTO()
                    {
                        name = "DD",
                        value = _Parameter.DD.ToString(),
                    },
                    new SVAFSVariableGeoDTO()
                    {
                        name = "L",
                        value = _Parameter.L.ToString(),
                    },
                    new SVAFSVariableGeoDTO()
                    {
                        name = "DA",
                        value = _Parameter.DA.ToString(),
                    }
                }.ToList();

                using (var memoryStream = new MemoryStream())
                {
                    // Encoding.UTF8 makes the writer emit a byte-order mark, which GetString
                    // keeps, so the returned string begins with U+FEFF.
                    using (var writer = new StreamWriter(memoryStream, Encoding.UTF8))
                    {
                        var xs = new XmlSerializer(typeof(SVAFSExportDTO));
                        xs.Serialize(writer, export);
                        memoryStream.Position = 0;

                        // ToArray copies the whole buffer regardless of Position.
                        exportacion = Encoding.UTF8.GetString(memoryStream.ToArray());
                    }
                }
            }
            catch (System.Exception)
            {

                // Any failure, including one from LimitesUno's empty result reaching Min in
                // CreateOutComes, is replaced by a plain Exception with message "BIM", and the
                // original exception is lost.
                throw new Exception("BIM");
            }
            return exportacion;
        }


        /// <summary>
        /// Returns a single limit: the air flow found at the lowest sound level that yields a valve
        /// becomes Min, and the one at the highest becomes Max. Any exception is swallowed and an
        /// empty list is returned.
        /// </summary>
        public IEnumerable<SVAFSLimitDTO> LimitesUno()
        {
            var liminesUno = new List<SVAFSLimitDTO>();
            try
            {
                var difAire_45 = new BELVOVIA.Calculators.SoldeVo.Valvulas.DTOs.ValvulaDTO();
                var difAire =  new BELVOVIA.Calculators.SoldeVo.Valvulas.DTOs.ValvulaDTO();
                for (int i = 1; i <= 45; i++)
                {
                    _SLdlVAL = new SVAFS();
                    _SLdlVAL.Idioma = _idioma;
                    _SLdlVAL.TIPO = "SVAFS";
                    _SLdlVAL.NW = _dPoint.NW;
                    _SLdlVAL.NWx = 0;
                    _SLdlVAL.Separa = _dPoint.GapWidth;
                    // The sound level is fed in as the target, and misModelos returns the valves
                    // that reach it; the first level from 1 upward with a result ends the loop.
                    _SLdlVAL.LWA = i;
                    _SLdlVAL.NuevoCodigo = _newCode;

                    _SLdlVAL.misModelos();
                    if(_SLdlVAL.getValvulas.Count > 0)
                    {
                        difAire = _SLdlVAL.getValvulas[0];
                        break;
                    }
                }
                // Scans from 45 downward, so the first hit is the highest sound level with a
                // result, which supplies the maximum air flow.
                for(int i = 45; i >= 1; i--)
                {
                    _SLdlVAL = new SVAFS();
                    _SLdlVAL.Idioma = _idioma;
                    _SLdlVAL.TIPO = "SVAFS";
                    _SLdlVAL.NW = _dPoint.NW;
                    _SLdlVAL.NWx = 0;
                    _SLdlVAL.Separa = _dPoint.GapWidth;
                    _SLdlVAL.LWA = i;
                    _SLdlVAL.NuevoCodigo = _newCode;

                    _SLdlVAL.misModelos();
                    if (_SLdlVAL.getValvulas.Count > 0)
                    {
                        difAire_45 = _SLdlVAL.getValvulas[0];
                        break;
                    }
                }
                // Type is built as TIPO and NW joined by "-", and DS comes from SEPARA, both taken
                // from the high-level valve; CreateCalculators copies DS to every sample.
                liminesUno.Add(new SVAFSLimitDTO() 
                {
                    Type = difAire_45.TIPO.ToString()+"-"+ difAire_45.NW.ToString(),
                    DS = difAire_45.SEPARA.ToString(),
                    Min = difAire.VZU.ToString(),
                    Max = difAire_45.VZU.ToString()
                });
            }
            catch (System.Exception)
            {
            }

            return liminesUno;
        }
    }
}
