/*
 * Produces the XML BIM export of a BDA air diffuser. Setting dPoint records the code, loads its
 * geometry lines and clears the long description; no parameter file is read. CreateExport picks
 * every limit whose type is a prefix of the code and turns them into air flows through the base
 * class's CreateCalculators. CreateOutComes runs the BDA calculator once per flow with the data
 * point's size and damper and keeps the first description text returned. The export carries that
 * text and a single NW geometry variable, and is serialized to a UTF-8 string.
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
    /// Builds the BIM export of a BDA air diffuser from the calculated row in dPoint: its air flow,
    /// pressure loss and sound level, the BDA calculator's curves over the model's limits, its
    /// size and its geometry.
    /// </summary>
    public class BDABimService : BimService<BDALimitDTO, BDACalculationDTO, AirUnitsDTO, BDADataArrayDTO, BDAlimitsDTO, BDAVariableGeoDTO, XParameterDTO, XParametersDTO>, IBDABimService
    {
        #region Campos
        private string _idioma;
        /// <summary>
        /// Set only through dPoint. CreateOutComes and CreateExport read it unchecked, so dPoint
        /// must be assigned first.
        /// </summary>
        private BDADataPointDTO _dPoint;
        private string _newCode;
        /// <summary>
        /// A new calculator replaces this one for every air flow in CreateOutComes.
        /// </summary>
        private IDifusores _BDA;
        #endregion

        #region Propiedades
        public string idioma
        {
            get { return _idioma; }
            set { _idioma = value; }
        }
        /// <summary>
        /// Setting the data point loads the geometry of its code; BDA has no parameter file.
        /// </summary>
        public BDADataPointDTO dPoint
        {
            get { return _dPoint; }
            set
            {
                _dPoint = value;
                // Cleared so that the description kept by CreateOutComes belongs to this data
                // point.
                _longDescription = null;
                _newCode = _dPoint.Type;
                // Only geometry is loaded here. The export builds its geometry variable from the
                // data point's NW, so no parameter row is needed.
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }
        #endregion

        #region Constructor
        public BDABimService() : base(@"BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Difusores.BDALimits.xml")
        {
        }
        #endregion

        #region Métodos
        /// <summary>
        /// The code is not used, so every BDA code shares one geometry file.
        /// </summary>
        public override string GEOFileName(string nwCod)
        {
            return _RutaGEO + @"Difusores.BDA.vdi";
        }

        /// <summary>
        /// One setting, "100", with the pressure loss and sound level that the BDA calculator gives
        /// at each air flow, with the row's size and damper.
        /// </summary>
        public override BDADataArrayDTO CreateOutComes(IEnumerable<BDACalculationDTO> Calculations)
        {
            var dataArray = new BDADataArrayDTO
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new AirUnitsDTO(),
                airflowMinMax = $"{Calculations.Min(cal => cal.AirFlow)};{Calculations.Max(cal => cal.AirFlow)}",
                Settings = new[]
                {
                    new BDASettingDTO { name = "100", OutComes = new List<BDAOutcomeDTO>() }
                }
            };
            foreach (var item in Calculations)
            {
                // A fresh calculator for each air flow keeps the previous flow's inputs and
                // results out of this one.
                _BDA = new clsBDA();
                _BDA.Idioma = _idioma;
                _BDA.TIPO = item.Model;
                // Size and damper come from the data point and are the same for every air flow;
                // only the flow varies.
                _BDA.NW = _dPoint.NW;
                _BDA.Compuerta = _dPoint.OpenDamper;
                _BDA.NWx = 0;
                // The flow is always given as VZU, whatever AirThrow holds.
                _BDA.VZU = item.AirFlow;
                // The result fields start at zero; misModelos then computes the rows read below.
                _BDA.LWA = 0;
                _BDA.APT = 0;
                _BDA.X = 0;
                _BDA.Vmax = 0;
                _BDA.Atoh = 0;
                _BDA.Atok = 0;
                _BDA.Xkr = 0;
                _BDA.Yh = 0;
                _BDA.I = 0;
                _BDA.Tv = 0;
                _BDA.NuevoCodigo = _newCode;
                _BDA.misModelos();
                // Each result row adds one outcome at this flow, so several rows give several
                // outcomes with the same flow, and no rows leave the flow out.
                foreach (var diffuser in _BDA.getDifusores)
                {
                    if (string.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = diffuser.TEXTO;
                    }
                    dataArray.Settings[0].OutComes.Add(new BDAOutcomeDTO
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
        /// The limits are those whose TYP starts the code; the geometry variable is the data point's
        /// size. Any failure, such as a code without limits, is reported as a "BIM" exception.
        /// </summary>
        public override string CreateExport(string nwCod)
        {
            string output;
            try
            {
                // dataArray is assigned before longDescription, so CreateOutComes has filled
                // _longDescription by the time it is read. The geometry variables hold only NW: a
                // data point with NW 125 gives one variable "NW" with value "125".
                var export = new BDAExportDTO
                {
                    orderCode = nwCod,
                    attributes = new List<BDAAttributeDTO>
                    {
                        new BDAAttributeDTO { name = "airFlow", value = _dPoint.AirFlow.ToString(), unit = "15001" },
                        new BDAAttributeDTO { name = "pressureDiff", value = _dPoint.PressureLoss.ToString(), unit = "19001" },
                        new BDAAttributeDTO { name = "soundLevel", value = _dPoint.SoundLevel.ToString(), unit = "25002" }
                    },
                    lineasBIM = _GEOLines,
                    dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => nwCod.StartsWith(x.Type)))),
                    longDescription = _longDescription,
                    cadGeometryVariables = new List<BDAVariableGeoDTO> { new BDAVariableGeoDTO { name = "NW", value = _dPoint.NW.ToString() } }
                };

                // componentType is set only for Trimble output.
                if (withBIMTrimble)
                    export.componentType = "airOutlet";

                using (var MS = new MemoryStream())
                {
                    // Disposing the writer flushes it into the stream before ToArray; a
                    // MemoryStream still returns its bytes after it is closed.
                    using (var sw = new StreamWriter(MS, Encoding.UTF8))
                    {
                        new XmlSerializer(typeof(BDAExportDTO)).Serialize(sw, export);
                    }
                    output = Encoding.UTF8.GetString(MS.ToArray());
                }
            }
            catch (Exception)
            {
                // The inner exception is not kept, so callers see only "BIM", whichever step
                // failed.
                throw new Exception("BIM");
            }
            return output;
        }
        #endregion
    }
}
