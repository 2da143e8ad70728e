/*
 * Turns one calculated STV diffuser row into an XML BIM document. Setting dPoint stores the row's
 * code, loads the STV parameter file, picks the row of that code and loads the geometry lines.
 * CreateExport reuses that state: it selects limits whose Type prefixes the code and turns them
 * into calculations. For each calculation, CreateOutComes runs a new STV calculator that gets the
 * flow, the air taken from the calculation's Type and the row's size and gap. The export also
 * carries the parameter row as name/value geometry variables and the first description text the
 * calculators return.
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
    /// Builds the BIM export of a STV air diffuser from the calculated row in dPoint: its air flow,
    /// pressure loss and sound level, the STV calculator's curves over the model's limits, the
    /// geometry variables of its parameter row and its geometry.
    /// </summary>
    public class STVBimService : BimService<STVLimitDTO, STVCalculationDTO, AirUnitsDTO, STVDataArrayDTO, STVlimitsDTO, STVVariableGeoDTO, STVParameterDTO, STVParametersDTO>
    {
        #region Campos
        /// <summary>
        /// Language passed to each calculator when CreateOutComes runs; set it before CreateExport.
        /// </summary>
        private string _idioma;
        private STVDataPointDTO _dPoint;
        /// <summary>
        /// Code of the current row, the key for the parameter row, the geometry file and
        /// NuevoCodigo.
        /// </summary>
        private string _newCode;
        /// <summary>
        /// Reassigned for every flow; after an export it holds the calculator of the last flow.
        /// </summary>
        private ISTV _STV;
        private STVParameterDTO _Parameter;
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
        public STVDataPointDTO dPoint
        {
            get { return _dPoint; }
            set
            {
                _dPoint = value;
                // Reset so the description of a new row comes from its own calculator results.
                _longDescription = null;
                _newCode = _dPoint.Type;
                // ChargeParameters must precede ParameterOf, which looks the code up in
                // _Parameters.
                ChargeParameters(_RutaPARAMETERS + @"Difusores.STVParameters.xml");
                _Parameter = DataPointCurves.ParameterOf(_Parameters, _newCode);
                // The geometry is read at assignment, so repeated exports of one row reuse the
                // same lines.
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }
        #endregion

        #region Constructor
        public STVBimService() : base(@"BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Difusores.STVLimits.xml")
        {
        }
        #endregion

        #region Métodos
        /// <summary>
        /// All STV codes share one geometry file; the path does not depend on nwCod.
        /// </summary>
        public override string GEOFileName(string nwCod)
        {
            return _RutaGEO + @"Difusores.STV.vdi";
        }

        /// <summary>
        /// One setting, "100", with the pressure loss and sound level that the STV calculator gives
        /// at each air flow, with the row's size, air and gap.
        /// </summary>
        public override STVDataArrayDTO CreateOutComes(IEnumerable<STVCalculationDTO> Calculations)
        {
            // For flows 120, 200 and 450, airflowMinMax becomes "120;450".
            var dataArray = new STVDataArrayDTO
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new AirUnitsDTO(),
                airflowMinMax = $"{Calculations.Min(cal => cal.AirFlow)};{Calculations.Max(cal => cal.AirFlow)}",
                Settings = new[]
                {
                    new STVSettingDTO { name = "100", OutComes = new List<STVOutcomeDTO>() }
                }
            };
            foreach (var item in Calculations)
            {
                // Each flow gets its own calculator instead of reusing the previous one.
                _STV = new clsSTV();
                _STV.Idioma = _idioma;
                _STV.TIPO = item.Model;
                _STV.NW = _dPoint.NW;
                // Air is the second dash-separated part of the Type: "A-B-C" gives "B". A Type
                // without a dash throws here, which CreateExport reports as "BIM".
                _STV.Aire = item.Type.Split('-')[1];
                _STV.Separa = _dPoint.Gap;
                // The outputs are zeroed before the run; for one row, only TIPO, Aire and VZU vary
                // between flows.
                _STV.NWx = 0;
                _STV.VZU = item.AirFlow;
                _STV.LWA = 0;
                _STV.APT = 0;
                _STV.X = 0;
                _STV.Vmax = 0;
                _STV.Atoh = 0;
                _STV.Atok = 0;
                _STV.Xkr = 0;
                _STV.Yh = 0;
                _STV.I = 0;
                _STV.Tv = 0;
                _STV.NuevoCodigo = _newCode;
                // The calculator is run once all inputs are set; getDifusores then holds its
                // results.
                _STV.misModelos();
                // One outcome per returned diffuser, so a flow may add several outcomes or none.
                foreach (var diffuser in _STV.getDifusores)
                {
                    // The first non-empty TEXTO across all flows becomes the export's description.
                    if (string.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = diffuser.TEXTO;
                    }
                    dataArray.Settings[0].OutComes.Add(new STVOutcomeDTO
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
        /// The limits are those whose TYP starts the code. Any failure, such as a code without
        /// limits or parameters, is reported as a "BIM" exception.
        /// </summary>
        public override string CreateExport(string nwCod)
        {
            string output;
            try
            {
                // Members are assigned in order: dataArray first fills _longDescription, which the
                // next member reads. A limit of Type "AB" matches code "ABC1" but not "XAB", and
                // every match is calculated.
                var export = new STVExportDTO
                {
                    orderCode = nwCod,
                    attributes = new List<STVAttributeDTO>
                    {
                        new STVAttributeDTO { name = "airFlow", value = _dPoint.AirFlow.ToString(), unit = "15001" },
                        new STVAttributeDTO { name = "pressureDiff", value = _dPoint.PressureLoss.ToString(), unit = "19001" },
                        new STVAttributeDTO { name = "soundLevel", value = _dPoint.SoundLevel.ToString(), unit = "25002" }
                    },
                    lineasBIM = _GEOLines,
                    dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => nwCod.StartsWith(x.Type)))),
                    longDescription = _longDescription,
                    cadGeometryVariables = DataPointCurves.Variables(_Parameter, (name, value) => new STVVariableGeoDTO { name = name, value = value })
                };

                // Only Trimble exports get a componentType; other exports keep the DTO's default.
                if (withBIMTrimble)
                    export.componentType = "airOutlet";

                using (var MS = new MemoryStream())
                {
                    // Disposing the writer flushes it into MS before the bytes are read.
                    using (var sw = new StreamWriter(MS, Encoding.UTF8))
                    {
                        new XmlSerializer(typeof(STVExportDTO)).Serialize(sw, export);
                    }
                    // The writer emits a UTF-8 byte order mark and GetString keeps it, so the
                    // string begins with U+FEFF; ToArray works even though MS was closed with the
                    // writer.
                    output = Encoding.UTF8.GetString(MS.ToArray());
                }
            }
            catch (Exception)
            {
                // The cause is discarded; callers only get an exception with the message "BIM".
                throw new Exception("BIM");
            }
            return output;
        }
        #endregion
    }
}
