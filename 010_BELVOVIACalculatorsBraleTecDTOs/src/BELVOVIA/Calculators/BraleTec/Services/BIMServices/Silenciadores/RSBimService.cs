/*
 * Produces BIM data for one silencer data point as an XML string. Setting dPoint clears the cached
 * long description and loads the geometry lines named by the point's code. CreateExport then turns
 * the limit entries that match the code's first two characters into eight airflow steps each. It
 * runs the PelnoNia silencer calculation for every step and serializes attributes, geometry
 * variables and the calculated outcomes together. The calculation object in _SLdlRS is shared
 * state: the constructor creates it, the idioma setter forwards the language to it, and
 * CreateOutComes replaces it with a new instance for each step.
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
using PelnoNia.Silenciadores;
using PelnoNia.Silenciadores.DTOs;
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.Services.BIMServices.Silenciadores
{
    public class RSBimService : BimService<RSLimitDTO, RSCalculationDTO, RSUnitsDTO, RSDataArrayDTO, RSLimitsDTO, RSVariableGeoDTO, XParameterDTO, XParametersDTO>, IRSBimService
    {
        /// <summary>
        /// Used both for airflow conversion in CreateCalculators and for the per-step calculation;
        /// after CreateOutComes runs it holds the instance configured for the last step, so later
        /// conversions go through that one.
        /// </summary>
        IClsRSNM _SLdlRS;

        /// <summary>
        /// Kept here as well as on the calculation object because CreateOutComes creates new
        /// instances and copies this value into each.
        /// </summary>
        string _idioma;
        public string idioma
        {
            get { return _idioma; }
            set
            {
                _idioma = value;
                _SLdlRS.Idioma = value;
            }
        }

        RSDataPointDTO _dPoint;
        /// <summary>
        /// Must be set before the other methods: CreateCalculators and CreateOutComes read its
        /// fields, and CreateExport uses the geometry lines loaded here. Clearing the long
        /// description lets the next CreateOutComes take the text from the new point's results. A
        /// null value or a null Type throws.
        /// </summary>
        public RSDataPointDTO dPoint
        {
            get { return _dPoint; }
            set
            {
                _dPoint = value;
                _longDescription = null;
                _newCode = _dPoint.Type;
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }

        string _newCode;

        /// <summary>
        /// Passes the path of the silencer limits XML to the base class and creates the calculation
        /// object, so the idioma setter has an instance to forward to.
        /// </summary>
        public RSBimService() : base(
            @"BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Silenciadores.RSLimits.xml")
        { _SLdlRS = new ClsRSNM(); }

        /// <summary>
        /// Keeps segments 0, 1, 6 and 8 of the dash-separated code and replaces the others with x,
        /// so codes that match in those positions share one geometry file; A-B-C-D-E-F-G-H-I gives
        /// Silenciadores.RS.A-B-x-x-x-x-G-x-I.vdi after the base path. A code with fewer than nine
        /// segments throws IndexOutOfRangeException.
        /// </summary>
        public override string GEOFileName(string nwCod)
        {
            var newCode = nwCod.Split('-');
            var shortCode = string.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}",
                newCode[0], newCode[1], "x", "x", "x", "x", newCode[6], "x", newCode[8]);
            return string.Format(_RutaGEO + "Silenciadores.RS.{0}.vdi", shortCode);
        }

        /// <summary>
        /// Converts the limit's Min and Max with VSToVzu, using the current point's model, D and K.
        /// It then spreads eight airflows evenly from the converted minimum to the maximum, rounded
        /// to whole numbers; converted bounds of 100 and 800 give 100, 200, up to 800. Min and Max
        /// go through double.Parse with the current culture, so text that is not a number throws.
        /// </summary>
        public override IEnumerable<RSCalculationDTO> CreateCalculators(RSLimitDTO Limit)
        {
            var minAirflow = _SLdlRS.VSToVzu(_dPoint.Model, _dPoint.D, _dPoint.K, double.Parse(Limit.Min));
            var maxAirflow = _SLdlRS.VSToVzu(_dPoint.Model, _dPoint.D, _dPoint.K, double.Parse(Limit.Max));
            var result = new List<RSCalculationDTO>();
            // i runs from 0 to 7 and the step is a seventh of the range, so the last value lands
            // on the maximum.
            for (int i = 0; i <= 7; i++)
            {
                result.Add(new RSCalculationDTO()
                {
                    Type = Limit.Type,
                    AirFlow = (int)Math.Round(minAirflow + ((maxAirflow - minAirflow) / 7) * i, 0)
                });
            }

            return result;
        }

        /// <summary>
        /// Applies the single-limit stepping to each limit in turn, giving eight calculations per
        /// limit in input order; an empty sequence yields an empty list.
        /// </summary>
        public override IEnumerable<RSCalculationDTO> CreateCalculators(IEnumerable<RSLimitDTO> Limits)
        {
            var result = new List<RSCalculationDTO>();
            foreach (var limit in Limits)
            {
                var minAirflow = _SLdlRS.VSToVzu(_dPoint.Model, _dPoint.D, _dPoint.K, double.Parse(limit.Min));
                var maxAirflow = _SLdlRS.VSToVzu(_dPoint.Model, _dPoint.D, _dPoint.K, double.Parse(limit.Max));
                for (int i = 0; i <= 7; i++)
                {
                    result.Add(new RSCalculationDTO()
                    {
                        Type = limit.Type,
                        AirFlow = (int)Math.Round(minAirflow + ((maxAirflow - minAirflow) / 7) * i, 0)
                    });
                }
            }
            return result;
        }

        /// <summary>
        /// Builds one setting named 100, whose outcome list receives every row the calculation
        /// returns for every step, in step order. airflowMinMax is written as min;max of the step
        /// airflows, for example 100;800.
        /// </summary>
        public override RSDataArrayDTO CreateOutComes(IEnumerable<RSCalculationDTO> Calculations)
        {
            var result = new RSDataArrayDTO()
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new RSUnitsDTO(),
                airflowMinMax = string.Format("{0};{1}", Calculations.Min(cal => cal.AirFlow), Calculations.Max(cal => cal.AirFlow)),
                Settings = (
                    new List<RSSettingDTO>()
                    {
                    new RSSettingDTO()
                    {
                        name = "100",
                        OutComes = new List<RSOutcomeDTO>()
                    }
                    }).ToArray()

            };
            foreach (var cal in Calculations)
            {
                // A new instance for each step keeps inputs and results of the previous step from
                // carrying over; it also replaces the shared field.
                _SLdlRS = new PelnoNia.Silenciadores.ClsRSNM();
                _SLdlRS.Idioma = _idioma;
                _SLdlRS.Tipo = _dPoint.Kind;
                _SLdlRS.Modelo = _dPoint.Model;
                _SLdlRS.Atenuaciones = new LwaDTO()
                {
                    F63 = 0,
                    F125 = 0,
                    F250 = 0,
                    F500 = 0,
                    F1000 = 0,
                    F2000 = 0,
                    F4000 = 0,
                    F8000 = 0
                };
                _SLdlRS.Material = _dPoint.Material;
                _SLdlRS.Barniz = _dPoint.Paint;
                _SLdlRS.Conexion = _dPoint.Ductconnection;
                // Origin is empty and the X variants of length, diameter and wall are zero, while
                // the actual dimensions come from the data point.
                _SLdlRS.Origen = "";
                _SLdlRS.LongitudX = 0;
                _SLdlRS.Longitud = _dPoint.L;
                _SLdlRS.DiametroX = 0;
                _SLdlRS.Diametro = _dPoint.D;
                _SLdlRS.ParedX = 0;
                _SLdlRS.Pared = _dPoint.P;
                _SLdlRS.VZU = cal.AirFlow;
                // Each of these is seeded with element 1 of its limit array, so each array needs
                // at least two entries.
                _SLdlRS.VC = _SLdlRS.VcLim[1];
                _SLdlRS.VS = _SLdlRS.VsLim[1];
                _SLdlRS.APT = _SLdlRS.AptLim[1];
                _SLdlRS.LWA = _SLdlRS.LwaLim[1];
                _SLdlRS.Calculo = PelnoNia.calculo.clsGeneral.Calculado.vzu;
                // Iniciame runs after all inputs are set, and Modelo is assigned again afterwards,
                // right before llenaModelos; keep this order when changing the sequence.
                _SLdlRS.Iniciame();
                _SLdlRS.Modelo = _dPoint.Model;
                _SLdlRS.llenaModelos();
                // Each result row becomes one outcome tagged with the step's type and airflow; the
                // string band values go to the SoundLevel fields and the numeric ones to the
                // attenuation fields.
                foreach (var otcm in _SLdlRS.GetRS)
                {
                    // Keeps the first non-empty text seen since dPoint was last set, so later rows
                    // and steps do not overwrite it.
                    if (string.IsNullOrEmpty(_longDescription)) { _longDescription = otcm.TEXTO; }
                    result.Settings[0].OutComes.Add(new RSOutcomeDTO()
                    {
                        Type = cal.Type,
                        AirFlow = cal.AirFlow,
                        PressureLoss = otcm.APT,
                        SoundLevel63 = otcm.F63str,
                        SoundLevel125 = otcm.F125str,
                        SoundLevel250 = otcm.F250str,
                        SoundLevel500 = otcm.F500str,
                        SoundLevel1000 = otcm.F1000str,
                        SoundLevel2000 = otcm.F2000str,
                        SoundLevel4000 = otcm.F4000str,
                        SoundLevel8000 = otcm.F8000str,
                        attenuation63 = otcm.F63,
                        attenuation125 = otcm.F125,
                        attenuation250 = otcm.F250,
                        attenuation500 = otcm.F500,
                        attenuation1000 = otcm.F1000,
                        attenuation2000 = otcm.F2000,
                        attenuation4000 = otcm.F4000,
                        attenuation8000 = otcm.F8000
                    });
                }

            }

            return result;
        }

        /// <summary>
        /// Requires dPoint to be set. Builds the export in memory, then serializes it as UTF-8 XML
        /// and returns the text.
        /// </summary>
        public override string CreateExport(string nwCod)
        {
            string resultExport;
            try
            {
                var export = new RSExportDTO();
                export.orderCode = nwCod;
                export.attributes = (new List<RSAttributeDTO>()
                {
                    new RSAttributeDTO()
                    {
                        // Four attributes taken from the data point, each with a fixed unit code.
                        name = "airFlow",
                        value = dPoint.AirFlow.ToString(),
                        unit = "15001"
                    },
                    new RSAttributeDTO()
                    {
                        name = "pressureDiff",
                        value = dPoint.PressureLoss.ToString(),
                        unit = "19001"
                    },
                    new RSAttributeDTO()
                    {
                        name = "soundLevel",
                        value = dPoint.SoundLevel.ToString(),
                        unit = "25002"
                    },
                    new RSAttributeDTO()
                    {
                        name = "attenuation",
                        value = dPoint.SoundLevel.ToString(),
                        unit = "25002"
                    }
                }).ToList();
                export.lineasBIM = _GEOLines;
                // Uses the limits whose Type contains the first two characters of the order code;
                // a code shorter than two characters throws here and ends in the catch below.
                export.dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => x.Type.Contains(nwCod.Substring(0, 2)))));
                // Read only after CreateOutComes has run, because that call fills it from the
                // first result row.
                export.longDescription = _longDescription;
                if (withBIMTrimble) { export.componentType = "silencer"; }
                var outerDiameter = dd(_dPoint.D, _dPoint.P);
                // Model N exports NW, L and DD; every other model also exports T, taken from the
                // point's K.
                if (_dPoint.Model.Equals("N"))
                {
                    export.cadGeometryVariables = new List<RSVariableGeoDTO>() {
                        new RSVariableGeoDTO()
                        {
                            name = "NW",
                            value = _dPoint.D.ToString()
                        },
                        new RSVariableGeoDTO()
                        {
                            name = "L",
                            value = _dPoint.L.ToString()
                        },
                        new RSVariableGeoDTO()
                        {
                            name = "DD",
                            value = outerDiameter
                        }
                    };
                }
                else
                {
                    export.cadGeometryVariables = new List<RSVariableGeoDTO>() {
                        new RSVariableGeoDTO()
                        {
                            name = "NW",
                            value = _dPoint.D.ToString()
                        },
                        new RSVariableGeoDTO()
                        {
                            name = "L",
                            value = _dPoint.L.ToString()
                        },
                        new RSVariableGeoDTO()
                        {
                            name = "T",
                            value = _dPoint.K.ToString()
                        },
                        new RSVariableGeoDTO()
                        {
                            name = "DD",
                            value = outerDiameter
                        }
                    };
                }

                // XmlSerializer writes through the UTF-8 StreamWriter into the memory stream, and
                // the collected bytes are decoded back to a string.
                using (MemoryStream objStream = new MemoryStream())
                {
                    using (StreamWriter streamWriter = new StreamWriter(objStream, Encoding.UTF8))
                    {
                        XmlSerializer serializer = new XmlSerializer(typeof(RSExportDTO));
                        serializer.Serialize(streamWriter, export);
                        objStream.Position = 0;
                        resultExport = Encoding.UTF8.GetString(objStream.ToArray());
                    }
                }
            }
            catch (Exception)
            {
                // Any failure above, such as a bad code, a limit that cannot be parsed or a
                // missing point, reaches callers as an Exception with message BIM and no inner
                // exception.
                throw new Exception("BIM");
            }
            return resultExport;
        }

        /// <summary>
        /// Returns the outer diameter as text: the nominal diameter plus twice the wall, with 71
        /// counted as 75. D = 71 and P = 50 give 75 + 100 = 175, and D = 100 and P = 25 give 150.
        /// </summary>
        private string dd(int D, int P)
        {
            D = D.Equals(71) ? 75 : D;
            return (D + 2 * P).ToString();
        }
    }
}
