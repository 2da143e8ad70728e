/*
 * Produces the XML BIM export of a COMBIPIL combined diffuser. Setting dPoint records the row's
 * code, loads its parameter row and geometry lines and clears the long description. CreateExport
 * selects the limits for the code's size and air direction, unscaled, and passes them through the
 * base class's CreateCalculators into CreateOutComes. CreateOutComes runs the COMBIPIL calculator
 * once per air flow and keeps the first description text returned, which the export reads
 * afterwards before serializing to a UTF-8 string.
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
using ZenlaToC.Combi;

namespace BELVOVIA.Calculators.BraleTec.Services.BIMServices.Combis
{
    /// <summary>
    /// Builds the BIM export of a COMBIPIL combined diffuser from the calculated row in dPoint: its air flow,
    /// pressure loss and sound level, the COMBIPIL calculator's curves over the model's limits, the
    /// geometry variables of its parameter row and its geometry.
    /// </summary>
    public class COMBIPILBimService : BimService<COMBIPILLimitDTO, COMBIPILCalculationDTO, AirUnitsDTO, COMBIPILDataArrayDTO, COMBIPILlimitsDTO, COMBIPILVariableGeoDTO, COMBIPILParameterDTO, COMBIPILParametersDTO>, ICOMBIPILBimService
    {
        #region Campos
        private string _idioma;
        /// <summary>
        /// Set only through dPoint. CreateOutComes and CreateExport read it without a null check,
        /// so dPoint must be assigned first.
        /// </summary>
        private COMBIPILDataPointDTO _dPoint;
        private string _newCode;
        private COMBIPILParameterDTO _Parameter;
        /// <summary>
        /// A new calculator replaces this one for every air flow in CreateOutComes.
        /// </summary>
        private ICombiPIL _COMBIPIL;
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
        public COMBIPILDataPointDTO dPoint
        {
            get { return _dPoint; }
            set
            {
                _dPoint = value;
                // Cleared so that the description kept by CreateOutComes belongs to this data
                // point.
                _longDescription = null;
                _newCode = _dPoint.Type;
                ChargeParameters(_RutaPARAMETERS + @"Combis.COMBIPILParameters.xml");
                // Picks the loaded row whose type is the longest prefix of the code. It gives null
                // when none matches, and the export then fails with "BIM".
                _Parameter = DataPointCurves.ParameterOf(_Parameters, _newCode);
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }
        #endregion

        #region Constructor
        public COMBIPILBimService() : base(@"BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Combis.COMBIPILLimits.xml")
        {
        }
        #endregion

        #region Métodos
        /// <summary>
        /// The code is not used, so every COMBIPIL code shares one geometry file.
        /// </summary>
        public override string GEOFileName(string nwCod)
        {
            return _RutaGEO + @"Combis.COMBIPIL.vdi";
        }

        /// <summary>
        /// One setting, "100", with the pressure loss and sound level that the COMBIPIL calculator
        /// gives at each air flow, supply or extract as the row's air, with the row's faceplate and
        /// plenum damper and seal.
        /// </summary>
        public override COMBIPILDataArrayDTO CreateOutComes(IEnumerable<COMBIPILCalculationDTO> Calculations)
        {
            var dataArray = new COMBIPILDataArrayDTO
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new AirUnitsDTO(),
                airflowMinMax = $"{Calculations.Min(cal => cal.AirFlow)};{Calculations.Max(cal => cal.AirFlow)}",
                Settings = new[]
                {
                    new COMBIPILSettingDTO { name = "100", OutComes = new List<COMBIPILOutcomeDTO>() }
                }
            };
            // "intake" maps to "Z", and every other value maps to "A". The letter chooses the flow
            // input and the pressure result used below.
            var aire = _dPoint.AirThrow == "intake" ? "Z" : "A";
            foreach (var item in Calculations)
            {
                // A fresh calculator for each air flow keeps the previous flow's inputs and
                // results out of this one.
                _COMBIPIL = new clsCOMBIPIL();
                _COMBIPIL.Idioma = _idioma;
                _COMBIPIL.TIPO = item.Model;
                // The nominal size comes from each calculation's own NW text, not from the data
                // point. Text that is not an integer throws here.
                _COMBIPIL.NW = int.Parse(item.NW);
                _COMBIPIL.NWx = 0;
                _COMBIPIL.Aire = aire;
                // Only the flow in the row's direction is passed; the other flow stays zero.
                _COMBIPIL.VZU = aire == "Z" ? item.AirFlow : 0;
                _COMBIPIL.VAB = aire == "A" ? item.AirFlow : 0;
                // The result fields start at zero; misModelos then computes the rows read below.
                _COMBIPIL.APTzu = 0;
                _COMBIPIL.APTab = 0;
                _COMBIPIL.LWA = 0;
                _COMBIPIL.X = 0;
                _COMBIPIL.Vmax = 0;
                _COMBIPIL.Atk = 0;
                _COMBIPIL.Xkr = 0;
                _COMBIPIL.I = 0;
                _COMBIPIL.Tv = 0;
                // Faceplate, damper and seal come from the data point and are the same for every
                // air flow.
                _COMBIPIL.Placa = _dPoint.FaceplateColor;
                _COMBIPIL.SAKCompuerta = _dPoint.SAKCDamper;
                _COMBIPIL.SAKJunta = _dPoint.SAKCRubber;
                _COMBIPIL.misModelos();
                // Each result row adds one outcome at this flow, so several rows give several
                // outcomes with the same flow, and no rows leave the flow out.
                foreach (var calc in _COMBIPIL.getCOMBIPIL)
                {
                    if (string.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = calc.TEXTO;
                    }
                    // Supply reports APTzu and extract reports APTab, matching the flow that was
                    // set.
                    dataArray.Settings[0].OutComes.Add(new COMBIPILOutcomeDTO
                    {
                        Type = item.Type,
                        AirFlow = item.AirFlow,
                        PressureLoss = aire == "Z" ? calc.APTzu : calc.APTab,
                        SoundLevel = calc.LWA
                    });
                }
            }
            return dataArray;
        }

        /// <summary>
        /// The limits are those of the code's size (TYP "COMBIPIL-400") and the row's air. Any
        /// failure, such as a code without limits or parameters, is reported as a "BIM" exception.
        /// </summary>
        public override string CreateExport(string nwCod)
        {
            string output;
            try
            {
                // dataArray is assigned before longDescription, so CreateOutComes has filled
                // _longDescription by the time it is read. The limit type is the first twelve
                // characters of the code, for example "COMBIPIL-400". A shorter code makes
                // Substring throw, which is reported as "BIM".
                var export = new COMBIPILExportDTO
                {
                    orderCode = nwCod,
                    attributes = new List<COMBIPILAttributeDTO>
                    {
                        new COMBIPILAttributeDTO { name = "airFlow", value = _dPoint.AirFlow.ToString(), unit = "15001" },
                        new COMBIPILAttributeDTO { name = "pressureDiff", value = _dPoint.PressureLoss.ToString(), unit = "19001" },
                        new COMBIPILAttributeDTO { name = "soundLevel", value = _dPoint.SoundLevel.ToString(), unit = "25002" }
                    },
                    lineasBIM = _GEOLines,
                    dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => x.Type == nwCod.Substring(0, 12) && x.AIRTHROW == (_dPoint.AirThrow == "intake" ? "Z" : "A")))),
                    longDescription = _longDescription,
                    cadGeometryVariables = DataPointCurves.Variables(_Parameter, (name, value) => new COMBIPILVariableGeoDTO { name = name, value = value })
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
                        new XmlSerializer(typeof(COMBIPILExportDTO)).Serialize(sw, export);
                    }
                    output = Encoding.UTF8.GetString(MS.ToArray());
                }
            }
            catch (Exception)
            {
                // The inner exception is not kept; callers see only "BIM".
                throw new Exception("BIM");
            }
            return output;
        }
        #endregion
    }
}
