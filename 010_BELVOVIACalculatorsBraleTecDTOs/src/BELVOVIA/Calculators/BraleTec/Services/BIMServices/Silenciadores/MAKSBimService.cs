/*
 * Builds an XML BIM export for one silencer data point. Setting dPoint loads the geometry lines.
 * CreateExport then keeps the limits whose type matches the order code, spreads each limit into
 * eight airflows, runs the silencer calculator once per airflow and collects its results into a
 * data array. The calculator field, _longDescription and _GEOLines are shared between these steps.
 * dPoint must be set before CreateCalculators, CreateOutComes or CreateExport, because they read
 * its fields directly.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.AttributesDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.ExportsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.OutcomesDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.SettingsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs;

using PelnoNia.calculo;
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
    public class MAKSBimService : BimService<MAKSLimitDTO,
        MAKSCalculationDTO, MAKSUnitsDTO, MAKSDataArrayDTO,
        MAKSLimitsDTO, MAKSVariableGeoDTO,
        XParameterDTO, XParametersDTO>, IMAKSBimService
    {
        /// <summary>
        /// Created in the constructor so that idioma and VsToVzu have an instance to work on.
        /// CreateOutComes replaces it with a fresh instance for every calculation, so the language
        /// only carries over through _idioma.
        /// </summary>
        private IClsMAKS _SLdlMAKS;
        private string _idioma;
        private DTOs.DataPointsDTOs.MAKSDataPointDTO _dPoint;
        private string _newCode;
        public string idioma
        {
            get => _idioma;
            set
            {
                _idioma = value;
                // Only reaches the current calculator instance. Instances created later in
                // CreateOutComes get the language by copying _idioma.
                _SLdlMAKS.Idioma = value;
            }
        }

        public DTOs.DataPointsDTOs.MAKSDataPointDTO dPoint
        {
            get => _dPoint;
            set
            {
                // _dPoint must be assigned before loadGEO runs, because GEOFileName ignores its
                // argument and reads dPoint.Type. Swapping these lines would build the file name
                // from the previous point, or from null on first use.
                _dPoint = value;
                _newCode = _dPoint.Type;
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }

        /// <summary>
        /// The string passed to the base is the resource name of the limits XML that GetBySpecLimit
        /// later filters.
        /// </summary>
        public MAKSBimService() : base("BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Silenciadores.MAKSLimits.xml")
        {
            _SLdlMAKS = new ClsMAKS();
        }

        public override string GEOFileName(string nwCod)
        {

            // Any type containing "MAK" picks the five-segment template; every other type picks
            // the eight-segment one. The check is case-sensitive.
            string typeC = dPoint.Type.Contains("MAK") ? $"MAK-x-x-x-x" : $"MAS-x-x-x-x-x-x-x";

            // For example, typeC "MAK-x-x-x-x" yields _RutaGEO followed by
            // "Silenciadores.MAKS.MAK-x-x-x-x.vdi".
            return string.Format(_RutaGEO + "Silenciadores.MAKS.{0}.vdi", typeC);
        }

        public override IEnumerable<MAKSCalculationDTO> CreateCalculators(MAKSLimitDTO Limit)
        {
            // The limit bounds are strings parsed with the current culture, and a non-numeric
            // value throws FormatException. Each bound is converted through VsToVzu using the
            // point's Ka, S and H before the airflows are spread.
            double min = _SLdlMAKS.VsToVzu(double.Parse(Limit.Min), dPoint.Ka, dPoint.S, dPoint.H);
            double max = _SLdlMAKS.VsToVzu(double.Parse(Limit.Max), dPoint.Ka, dPoint.S, dPoint.H);

            List<MAKSCalculationDTO> Calculadoras;
            Calculadoras = new List<MAKSCalculationDTO>();
            // Makes eight points with i from 0 to 7 and a step of (max - min) / 7, so the first
            // point equals min and the last equals max. For example, min 100 and max 800 give 100,
            // 200, … 800. Math.Round uses round-half-to-even, so a midpoint such as 102.5 becomes
            // 102.
            for (int i = 0; i <= 7; i++)
            {

                Calculadoras.Add(new MAKSCalculationDTO
                {
                    Type = Limit.Type,
                    AirFlow = (int)Math.Round(min + ((max - min) / 7 * i), 0),
                });
            }
            return Calculadoras;
        }

        /// <summary>
        /// Works the same way as the single-limit overload, adding eight entries per limit in input
        /// order. An empty Limits sequence returns an empty list.
        /// </summary>
        public override IEnumerable<MAKSCalculationDTO> CreateCalculators(IEnumerable<MAKSLimitDTO> Limits)
        {
            List<MAKSCalculationDTO> Calculadoras;
            Calculadoras = new List<MAKSCalculationDTO>();

            foreach (var Limit in Limits)
            {
                double min = _SLdlMAKS.VsToVzu(double.Parse(Limit.Min), dPoint.Ka, dPoint.S, dPoint.H);
                double max = _SLdlMAKS.VsToVzu(double.Parse(Limit.Max), dPoint.Ka, dPoint.S, dPoint.H);

                for (int i = 0; i <= 7; i++)
                {

                    Calculadoras.Add(new MAKSCalculationDTO
                    {
                        Type = Limit.Type,
                        AirFlow = (int)Math.Round(min + ((max - min) / 7 * i), 0),
                    });
                }
            }

            return Calculadoras;
        }

        public override MAKSDataArrayDTO CreateOutComes(IEnumerable<MAKSCalculationDTO> Calculations)
        {
            // airflowMinMax is written as "min;max", for example "100;800". Every outcome goes
            // into the single setting named "100".
            var Datos = new MAKSDataArrayDTO
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new MAKSUnitsDTO(),
                airflowMinMax =
                $"{Calculations.Min(cal => cal.AirFlow)};{Calculations.Max(cal => cal.AirFlow)}",
                Settings = new List<MAKSSettingDTO>
                {
                    new MAKSSettingDTO { name = "100", OutComes = new List<MAKSOutcomeDTO>() }
                }.ToArray()
            };
            foreach (var Calc in Calculations)
            {
                // A fresh calculator for each airflow keeps results from one run from leaking into
                // the next. All inputs below must be set before Iniciame is called.
                _SLdlMAKS = new ClsMAKS();
                _SLdlMAKS.Idioma = _idioma;
                _SLdlMAKS.Modelo = _dPoint.Kind;
                // All eight band attenuations are given to the calculator as zero.
                _SLdlMAKS.Atenuaciones = new LwaDTO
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
                _SLdlMAKS.Material = _dPoint.Material;
                _SLdlMAKS.Perfil = _dPoint.Profile;
                // The X dimensions are zeroed, while the real size comes from B, H and L of the
                // data point.
                _SLdlMAKS.BaseX = 0;
                _SLdlMAKS.AlturaX = 0;
                _SLdlMAKS.LongX = 0;
                _SLdlMAKS.Base = _dPoint.B;
                _SLdlMAKS.Altura = _dPoint.H;
                _SLdlMAKS.Longitud = _dPoint.L;
                _SLdlMAKS.VZU = Calc.AirFlow;
                // The velocity, pressure and sound inputs start from element 1 of the calculator's
                // own limit arrays. Because Calculo is vzu, VZU is the driving input.
                _SLdlMAKS.VC = _SLdlMAKS.VcLim[1];
                _SLdlMAKS.VS = _SLdlMAKS.VsLim[1];
                _SLdlMAKS.APT = _SLdlMAKS.AptLim[1];
                _SLdlMAKS.LWA = _SLdlMAKS.LwaLim[1];
                _SLdlMAKS.NUMCELDAS = _dPoint.Ka;
                _SLdlMAKS.Calculo = clsGeneral.Calculado.vzu;
                _SLdlMAKS.Iniciame();

                object vTodos = null;
                // llenaModelos fills GetMAKS. vTodos is passed by reference but is not read
                // afterwards.
                _SLdlMAKS.llenaModelos(ref vTodos);
                // Each model result becomes one outcome, so a calculation can add more than one
                // outcome. The outcome count is therefore not tied to eight per limit.
                foreach (MAKSDto makscalc in _SLdlMAKS.GetMAKS)
                {
                    // The long description comes from the first result that has one. Later results
                    // never replace it, and CreateExport clears it before each export.
                    if (string.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = makscalc.TEXTO;
                    }
                    Datos.Settings[0].OutComes.Add(new MAKSOutcomeDTO
                    {
                        Type = Calc.Type,
                        AirFlow = Calc.AirFlow,
                        PressureLoss = makscalc.APT,
                        SoundLevel63 = makscalc.F63str,
                        SoundLevel125 = makscalc.F125str,
                        SoundLevel250 = makscalc.F250str,
                        SoundLevel500 = makscalc.F500str,
                        SoundLevel1000 = makscalc.F1000str,
                        SoundLevel2000 = makscalc.F2000str,
                        SoundLevel4000 = makscalc.F4000str,
                        SoundLevel8000 = makscalc.F8000str,
                        attenuation63 = makscalc.F63,
                        attenuation125 = makscalc.F125,
                        attenuation250 = makscalc.F250,
                        attenuation500 = makscalc.F500,
                        attenuation1000 = makscalc.F1000,
                        attenuation2000 = makscalc.F2000,
                        attenuation4000 = makscalc.F4000,
                        attenuation8000 = makscalc.F8000
                    });
                }
            }
            return Datos;
        }

        public override string CreateExport(string nwCod)
        {
            // Exportar stays null only if serialization never reaches the assignment. Any
            // exception leaves the method through the catch instead.
            string Exportar = null;
            try
            {
                MAKSExportDTO Exports = new MAKSExportDTO();

                Exports.orderCode = nwCod;
                Exports.attributes = new List<MAKSAttributeDTO>
                {
                    new MAKSAttributeDTO
                    {
                        // The attribute values come from the data point's ToString output. The
                        // unit codes are passed through exactly as written.
                        name = "airFlow",
                        value = dPoint.AirFlow.ToString(),
                        unit="15001"
                    },
                    new MAKSAttributeDTO
                    {
                        name = "pressureDiff",
                        value = dPoint.PressureLoss.ToString(),
                        unit="19001"
                    },
                    new MAKSAttributeDTO
                    {
                        name = "soundLevel",
                        value = dPoint.SoundLevel.ToString(),
                        unit="25002"
                    },
                    new MAKSAttributeDTO
                    {
                        name = "attenuation",
                        value = dPoint.SoundLevel.ToString(),
                        unit="25002"
                    }
                }.ToList();

                Exports.lineasBIM = _GEOLines;
                // Clearing the description here means it is taken from the first result of this
                // export, not from an earlier one.
                _longDescription = null;
                // Limits are kept when their Type contains the first three characters of nwCod.
                // For example, "MAS-…" keeps types containing "MAS". An nwCod shorter than three
                // characters makes Substring throw, and the catch below reports it as "BIM".
                Exports.dataArray =
                    CreateOutComes(
                        CreateCalculators(
                            GetBySpecLimit(
                                x => x.Type.Contains(nwCod.Substring(0, 3)))));
                Exports.longDescription = _longDescription;

                // withBIMTrimble is inherited from BimService, and componentType is set only when
                // that flag is on.
                if (withBIMTrimble)
                {
                    Exports.componentType = "silencer";
                }

                // The comparison is exact and case-sensitive. "MAS" exports B, H, L, S and D,
                // while every other kind exports only H, L and D. D is taken from the point's K
                // value.
                if (_dPoint.Kind.Equals("MAS"))
                {
                    Exports.cadGeometryVariables = new List<MAKSVariableGeoDTO>
                    {
                        new MAKSVariableGeoDTO{ name = "B", value = _dPoint.B.ToString() },
                        new MAKSVariableGeoDTO{ name = "H", value=_dPoint.H.ToString()},
                        new MAKSVariableGeoDTO{ name = "L", value=_dPoint.L.ToString()},
                        new MAKSVariableGeoDTO{ name = "S", value=_dPoint.S.ToString()},
                        new MAKSVariableGeoDTO{ name = "D", value=_dPoint.K.ToString()}
                    }.ToList();
                }
                else
                {

                    Exports.cadGeometryVariables = new List<MAKSVariableGeoDTO>
                    {
                        new MAKSVariableGeoDTO{ name = "H", value=_dPoint.H.ToString()},
                        new MAKSVariableGeoDTO{ name = "L", value=_dPoint.L.ToString()},
                        new MAKSVariableGeoDTO{ name = "D", value=_dPoint.K.ToString()}
                    }.ToList();
                }


                using (MemoryStream memorystream = new MemoryStream())
                {
                    // The StreamWriter writes UTF-8 into the memory stream, and the whole buffer
                    // is then decoded back into a string.
                    using (StreamWriter streamwriter = new StreamWriter(memorystream, Encoding.UTF8))
                    {
                        var _serializer = new XmlSerializer(typeof(MAKSExportDTO));
                        _serializer.Serialize(streamwriter, Exports);
                        memorystream.Position = 0;
                        Exportar = Encoding.UTF8.GetString(memorystream.ToArray());
                    }
                }
            }
            catch (Exception)
            {
                // Callers receive only the message "BIM". The original exception's type, message
                // and stack are not attached.
                throw new Exception("BIM");
            }

            return Exportar;
        }
    }
}
