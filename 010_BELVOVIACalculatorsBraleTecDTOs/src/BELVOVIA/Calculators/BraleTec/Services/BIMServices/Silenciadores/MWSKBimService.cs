/*
 * Produces the BIM XML string for an MWSK silencer, taking the per-flow pressure loss and
 * octave-band values from the iClsMWSK calculator. Setting dPoint clears the long description and
 * loads the geometry. CreateExport filters limits by the order code, CreateCalculators turns each
 * limit's velocity range into eight air flows, and CreateOutComes runs a fresh calculator per
 * flow, which also supplies the long description. The calculator field is shared state: the
 * language setter writes to whichever instance it holds, and CreateOutComes replaces that instance
 * on every flow.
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
using PelnoNia.calculo;
using PelnoNia.Silenciadores.DTOs;
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.Services.BIMServices.Silenciadores
{
    /// <summary>
    /// Builds the BIM export of a splitter silencer (MWS, MWK): the calculated row in dPoint, the
    /// octave-band curves of the MWSK calculator over the model's limits, and its geometry.
    /// </summary>
    public class MWSKBimService : BimService<MWSKLimitDTO, MWSKCalculationDTO, MWSKUnitsDTO, MWSKDataArrayDTO, MWSKLimitsDTO, MWSKVariableGeoDTO, XParameterDTO, XParametersDTO>
    {
        /// <summary>
        /// Created in the constructor so idioma and CreateCalculators can use it before any outcome
        /// run; after CreateOutComes it holds the instance built for the last flow.
        /// </summary>
        private iClsMWSK _SLdlMWSK;
        private string _idioma;
        private MWSKDataPointDTO _dPoint;
        private string _newCode;

        public string idioma
        {
            get => _idioma;
            set
            {
                _idioma = value;
                // Reaches only the instance held at this moment; each calculator that
                // CreateOutComes builds copies _idioma instead.
                _SLdlMWSK.Idioma = value;
            }
        }

        public MWSKDataPointDTO dPoint
        {
            get => _dPoint;
            set
            {
                _dPoint = value;
                // Cleared so the next CreateOutComes takes the description text of this point's
                // first result row rather than keeping the previous point's.
                _longDescription = null;
                _newCode = _dPoint.Type;
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }

        public MWSKBimService() : base("BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Silenciadores.MWSKLimits.xml")
        {
            _SLdlMWSK = new ClsMWSK();
        }

        /// <summary>
        /// nwCod is ignored, so MWS and MWK codes share one geometry resource.
        /// </summary>
        public override string GEOFileName(string nwCod)
        {
            return _RutaGEO + "Silenciadores.MWSK.vdi";
        }

        /// <summary>
        /// The limits are face velocities (m/s); each is turned into the air flow of the point's
        /// cells and spacing, then eight evenly spaced air flows are taken, both ends included.
        /// </summary>
        public override IEnumerable<MWSKCalculationDTO> CreateCalculators(IEnumerable<MWSKLimitDTO> Limits)
        {
            var Calculadoras = new List<MWSKCalculationDTO>();
            foreach (var Limit in Limits)
            {
                // double.Parse uses the current culture, so MIN and MAX must use its decimal
                // separator; both ends are converted with the same Ka, S and H of the point.
                double min = _SLdlMWSK.VsToVzu(double.Parse(Limit.Min), _dPoint.Ka, _dPoint.S, _dPoint.H);
                double max = _SLdlMWSK.VsToVzu(double.Parse(Limit.Max), _dPoint.Ka, _dPoint.S, _dPoint.H);
                // i runs from 0 to 7, giving eight flows in seven equal steps: 700 to 1400 steps
                // by 100, and 0 to 10 rounds to 0, 1, 3, 4, 6, 7, 9, 10. Math.Round sends halves
                // to the even number, and if min is above max the flows descend.
                for (int i = 0; i <= 7; i++)
                {
                    Calculadoras.Add(new MWSKCalculationDTO
                    {
                        Type = Limit.Type,
                        AirFlow = (int)Math.Round(min + ((max - min) / 7 * i), 0),
                    });
                }
            }
            return Calculadoras;
        }

        public override MWSKDataArrayDTO CreateOutComes(IEnumerable<MWSKCalculationDTO> Calculations)
        {
            var Datos = new MWSKDataArrayDTO
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new MWSKUnitsDTO(),
                airflowMinMax = $"{Calculations.Min(cal => cal.AirFlow)};{Calculations.Max(cal => cal.AirFlow)}",
                Settings = new[]
                {
                    new MWSKSettingDTO { name = "100", OutComes = new List<MWSKOutcomeDTO>() }
                }
            };
            foreach (var Calc in Calculations)
            {
                // A new calculator for each air flow, driven by VZU, as for MAKS.
                _SLdlMWSK = new ClsMWSK();
                _SLdlMWSK.Idioma = _idioma;
                _SLdlMWSK.Tipo = _dPoint.Kind;
                _SLdlMWSK.Modelo = _dPoint.Model;
                _SLdlMWSK.Atenuaciones = new LwaDTO();
                _SLdlMWSK.Material = _dPoint.Material;
                _SLdlMWSK.Barniz = _dPoint.Paint;
                _SLdlMWSK.Marco = _dPoint.Profile;
                _SLdlMWSK.BaseX = 0;
                _SLdlMWSK.AlturaX = 0;
                _SLdlMWSK.LongX = 0;
                _SLdlMWSK.Base = _dPoint.B;
                _SLdlMWSK.Altura = _dPoint.H;
                _SLdlMWSK.Longitud = _dPoint.L;
                _SLdlMWSK.S = _dPoint.S;
                // The air flow is the one input that differs between runs; the others come from
                // the point or from the new instance itself.
                _SLdlMWSK.VZU = Calc.AirFlow;
                // VC, VS, APT and LWA take element 1 of the new instance's own VcLim, VsLim,
                // AptLim and LwaLim arrays, so these reads must come after the instance is built.
                _SLdlMWSK.VC = _SLdlMWSK.VcLim[1];
                _SLdlMWSK.VS = _SLdlMWSK.VsLim[1];
                _SLdlMWSK.APT = _SLdlMWSK.AptLim[1];
                _SLdlMWSK.LWA = _SLdlMWSK.LwaLim[1];
                _SLdlMWSK.NUMCELDAS = _dPoint.Ka;
                // Calculo selects VZU as the driving value, and Iniciame is called only after
                // every input above has been assigned.
                _SLdlMWSK.Calculo = clsGeneral.Calculado.vzu;
                _SLdlMWSK.Iniciame();

                object vTodos = null;
                // vTodos is passed by reference as null, and its value after the call is not read.
                _SLdlMWSK.llenaModelos(ref vTodos);
                // Every result row becomes an outcome for this flow, so a flow with several rows
                // adds several outcomes, all under the calculation's Type and AirFlow.
                foreach (MWSKDto mwskcalc in _SLdlMWSK.GetMWSK)
                {
                    // The first row with a non-empty TEXTO sets the description; later rows and
                    // flows leave it as it is.
                    if (string.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = mwskcalc.TEXTO;
                    }
                    // The text band values F63str to F8000str fill the SoundLevel fields and the
                    // numeric F63 to F8000 fill the attenuation fields; PressureLoss is the row's
                    // APT.
                    Datos.Settings[0].OutComes.Add(new MWSKOutcomeDTO
                    {
                        Type = Calc.Type,
                        AirFlow = Calc.AirFlow,
                        PressureLoss = mwskcalc.APT,
                        SoundLevel63 = mwskcalc.F63str,
                        SoundLevel125 = mwskcalc.F125str,
                        SoundLevel250 = mwskcalc.F250str,
                        SoundLevel500 = mwskcalc.F500str,
                        SoundLevel1000 = mwskcalc.F1000str,
                        SoundLevel2000 = mwskcalc.F2000str,
                        SoundLevel4000 = mwskcalc.F4000str,
                        SoundLevel8000 = mwskcalc.F8000str,
                        attenuation63 = mwskcalc.F63,
                        attenuation125 = mwskcalc.F125,
                        attenuation250 = mwskcalc.F250,
                        attenuation500 = mwskcalc.F500,
                        attenuation1000 = mwskcalc.F1000,
                        attenuation2000 = mwskcalc.F2000,
                        attenuation4000 = mwskcalc.F4000,
                        attenuation8000 = mwskcalc.F8000
                    });
                }
            }
            return Datos;
        }

        public override string CreateExport(string nwCod)
        {
            string Exportar;
            try
            {
                // The attributes read the public dPoint, which returns _dPoint; in the geometry
                // variables, D carries the point's K.
                var Exports = new MWSKExportDTO
                {
                    orderCode = nwCod,
                    attributes = new List<MWSKAttributeDTO>
                    {
                        new MWSKAttributeDTO { name = "airFlow", value = dPoint.AirFlow.ToString(), unit = "15001" },
                        new MWSKAttributeDTO { name = "pressureDiff", value = dPoint.PressureLoss.ToString(), unit = "19001" },
                        new MWSKAttributeDTO { name = "soundLevel", value = dPoint.SoundLevel.ToString(), unit = "25002" }
                    },
                    lineasBIM = _GEOLines,
                    dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => nwCod.StartsWith(x.Type)))),
                    cadGeometryVariables = new List<MWSKVariableGeoDTO>
                    {
                        new MWSKVariableGeoDTO { name = "B", value = _dPoint.B.ToString() },
                        new MWSKVariableGeoDTO { name = "H", value = _dPoint.H.ToString() },
                        new MWSKVariableGeoDTO { name = "L", value = _dPoint.L.ToString() },
                        new MWSKVariableGeoDTO { name = "S", value = _dPoint.S.ToString() },
                        new MWSKVariableGeoDTO { name = "D", value = _dPoint.K.ToString() }
                    }
                };
                // Assigned after the initializer because CreateOutComes, called inside it, is what
                // fills _longDescription.
                Exports.longDescription = _longDescription;
                if (withBIMTrimble)
                {
                    Exports.componentType = "silencer";
                }

                using (var memorystream = new MemoryStream())
                {
                    // Disposing the writer flushes it into memorystream, and the bytes then start
                    // with the UTF-8 byte-order mark that the writer emits first.
                    using (var streamwriter = new StreamWriter(memorystream, Encoding.UTF8))
                    {
                        new XmlSerializer(typeof(MWSKExportDTO)).Serialize(streamwriter, Exports);
                    }
                    Exportar = Encoding.UTF8.GetString(memorystream.ToArray());
                }
            }
            catch (Exception)
            {
                // Any failure, such as a MIN or MAX that does not parse, surfaces only as "BIM",
                // with no inner exception.
                throw new Exception("BIM");
            }
            return Exportar;
        }
    }
}
