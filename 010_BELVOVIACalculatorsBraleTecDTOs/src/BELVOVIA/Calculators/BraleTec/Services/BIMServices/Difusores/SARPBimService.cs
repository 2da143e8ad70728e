/*
 * Builds the BIM export XML for one slot supply diffuser selection. Setting dPoint comes first. It
 * stores the order code, clears the cached long description and loads GEO lines from a file name
 * built from the code's first two segments. CreateExport picks limit rows by parts of the code and
 * turns each one into eight airflow samples. It runs a fresh diffuser calculator for each sample,
 * using the data point's size and slot count, and serializes everything to one string. No
 * parameter file is read; the geometry variables come straight from the data point.
 */
namespace BELVOVIA.Calculators.BraleTec.Services.BIMServices.Difusores
{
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
    using ZenlaTo.Difusores;
    using System;
    using System.Collections.Generic;
    using System.IO;
    using System.Linq;
    using static BELVOVIA.Calculators.Enums.CalculatorsEnums;

    /// <summary>
    /// This is the service for slot Supply (SARQP) air diffuser Items.
    /// </summary>
    /// <seealso cref="BELVOVIA.Calculators.BraleTec.Services.BIMServices.BimService{BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs.SARQPLimitDTO, BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs.SARPCalculationDTO, BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs.AirUnitsDTO, BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs.SARQPDataArrayDTO, BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs.SARQPlimitsDTO, BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs.SARQPVariableGeoDTO, BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs.XParameterDTO, BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs.XParametersDTO}" />
    /// <seealso cref="ISARPBimService" />
    public class SARPBimService : BimService<SARQPLimitDTO, SARPCalculationDTO, AirUnitsDTO, SARQPDataArrayDTO, SARQPlimitsDTO, SARQPVariableGeoDTO, XParameterDTO, XParametersDTO>, ISARPBimService
    {
        /// <summary>
        /// The sarp
        /// </summary>
        private ISARQP _SARP;

        /// <summary>
        /// The idioma
        /// </summary>
        private string _idioma;

        /// <summary>
        /// The d point
        /// </summary>
        private SARPDataPointDTO _dPoint;

        /// <summary>
        /// The new code
        /// </summary>
        private string _newCode;

        /// <summary>
        /// Gets or sets the idioma.
        /// </summary>
        /// <value>
        /// The idioma.
        /// </value>
        public string idioma
        {
            get
            {
                return _idioma;
            }
            set
            {
                _idioma = value;
                // The language is forwarded to the current calculator. CreateOutComes replaces
                // that calculator for each sample and copies _idioma into each new one.
                _SARP.Idioma = value;
            }
        }

        /// <summary>
        /// Gets or sets the d point.
        /// </summary>
        /// <value>
        /// The d point.
        /// </value>
        public SARPDataPointDTO dPoint
        {
            get
            {
                return _dPoint;
            }
            set
            {
                _dPoint = value;
                // Cleared so that the next CreateOutComes run takes its description from this
                // selection.
                _longDescription = null;
                _newCode = _dPoint.Type;
                // Only the first two dash segments of the code reach the file name, so codes that
                // share those segments load the same GEO file.
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }
        /// <summary>
        /// Initializes a new instance of the <see cref="SARPBimService"/> class.
        /// </summary>
        public SARPBimService() : base(@"BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Difusores.SARQPLimits.xml")
        {
            // Created so that the idioma setter has an object to write to before any calculation
            // runs.
            _SARP = new clsSARQP();
        }

        /// <summary>
        /// Gets the geo file Name.
        /// </summary>
        /// <param name="nwCod">The nw COD.</param>
        /// <returns></returns>
        public override string GEOFileName(string nwCod)
        {
            // Segments 0 and 1 are kept and six "x" segments follow, so at least two
            // dash-separated segments are needed. For example, "A-B-c" gives a path ending in
            // "Difusores.SARQP.A-B-x-x-x-x-x-x.vdi".
            var Referencias = nwCod.Split('-');
            var unif = Referencias[0] + "-" + Referencias[1] + "-" + "x" + "-" + "x" + "-" + "x" + "-" + "x" + "-" + "x" + "-" + "x";
            var wayGEO = _RutaGEO + "Difusores.SARQP." + unif + ".vdi";
            return wayGEO;
        }

        /// <summary>
        /// Creates the calculators.
        /// </summary>
        /// <param name="Limit">The limit.</param>
        /// <returns></returns>
        public override IEnumerable<SARPCalculationDTO> CreateCalculators(SARQPLimitDTO Limit)
        {
            // Parsed as doubles with double.Parse under the current culture, so text that does not
            // parse throws.
            var Min = double.Parse(Limit.Min);
            var Max = double.Parse(Limit.Max);
            List<SARPCalculationDTO> cals = new List<SARPCalculationDTO>();
            // Eight samples at i/7 of the range, rounded to whole numbers. For example, Min 200
            // and Max 900 give 200, 300, … up to 900 in steps of 100.
            for (int i = 0; i <= 7; i++)
            {
                cals.Add(new SARPCalculationDTO { Type = Limit.Type, AirFlow = (int)Math.Round(Min + (Max - Min) / 7d * i, 0) });
            }
            return cals;
        }

        /// <summary>
        /// Creates the calculators.
        /// </summary>
        /// <param name="Limits">The limits.</param>
        /// <returns></returns>
        public override IEnumerable<SARPCalculationDTO> CreateCalculators(IEnumerable<SARQPLimitDTO> Limits)
        {
            // Each limit adds its own eight samples in input order, so three limits give 24
            // calculations and none give an empty list.
            var cals = new List<SARPCalculationDTO>();
            foreach (var Limit in Limits)
            {
                var Min = double.Parse(Limit.Min);
                var Max = double.Parse(Limit.Max);
                for (int i = 0; i <= 7; i++)
                {
                    cals.Add(new SARPCalculationDTO { Type = Limit.Type, AirFlow = (int)Math.Round(Min + (Max - Min) / 7d * i, 0) });
                }
            }
            return cals;
        }

        /// <summary>
        /// Creates the out comes.
        /// </summary>
        /// <param name="Calculations">The calculations.</param>
        /// <returns></returns>
        public override SARQPDataArrayDTO CreateOutComes(IEnumerable<SARPCalculationDTO> Calculations)
        {
            SARQPDataArrayDTO DTO = new SARQPDataArrayDTO();
            DTO.airTerminalFunction = _dPoint.AirThrow;
            DTO.units = new AirUnitsDTO();
            // Min and Max need a non-empty sequence, so an empty one throws here.
            DTO.airflowMinMax = $"{Calculations.Min(cal => cal.AirFlow)};{Calculations.Max(cal => cal.AirFlow)}";
            // A single setting named "100" holds every outcome.
            DTO.Settings = new List<SARQPSettingDTO>
            {
                new SARQPSettingDTO
                {
                    name = "100",
                    OutComes = new List<SARQPOutcomeDTO>()
                }
            }.ToArray();
            foreach (var calc in Calculations)
            {
                // A new calculator is built for each sample, and the language is applied again
                // from _idioma.
                _SARP = new clsSARQP();
                _SARP.Idioma = _idioma;
                _SARP.TIPO = calc.Model;
                // Size and slot count come from the data point, not from the calculation. Only the
                // model and the airflow change from one sample to the next.
                _SARP.NW = dPoint.NW; //NW
                _SARP.Aire = "Z";
                _SARP.Ranura = dPoint.Difusers;
                _SARP.VZU = calc.AirFlow;
                // Result fields are reset to zero before misModelos fills getDifusores.
                _SARP.LWA = 0;
                _SARP.APT = 0;
                _SARP.X = 0;
                _SARP.Y = 0;
                _SARP.Vmax = 0;
                _SARP.Atoh = 0;
                _SARP.Atok = 0;
                _SARP.Xkr = 0;
                _SARP.Yh = 0;
                _SARP.I = 0;
                _SARP.Tv = 0;
                _SARP.NuevoCodigo = _newCode;
                _SARP.misModelos();
                foreach (var diffuser in _SARP.getDifusores)
                {
                    // Only the first non-empty diffuser text is kept, until dPoint is set again.
                    if (string.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = diffuser.TEXTO;
                    }
                    // Contains("0") matches the only setting, the one named "100".
                    DTO.Settings.FirstOrDefault(x => x.name.Contains("0")).OutComes.Add(new SARQPOutcomeDTO
                    {
                        Type =  calc.Type,
                        AirFlow = calc.AirFlow,
                        PressureLoss = diffuser.APT,
                        SoundLevel = diffuser.LWA
                    });
                }
            }
            return DTO;
        }

        /// <summary>
        /// Creates the export.
        /// </summary>
        /// <param name="nwCod">The nw COD.</param>
        /// <returns></returns>
        /// <exception cref="System.Exception">BIM</exception>
        public override string CreateExport(string nwCod)
        {
            // Relies on dPoint already being set. Any exception inside is replaced by a plain
            // Exception with the message "BIM" and no inner exception.
            string snapshot;
            try
            {
                var dto = new SARPExportDTO();
                dto.orderCode = nwCod;
                    dto.attributes = new List<SARQPAttributeDTO>
                    {
                        new SARQPAttributeDTO()
                        {
                            // Values come from the data point, and the unit codes are fixed
                            // strings.
                            name="airFlow",
                            value=dPoint.AirFlow.ToString(),
                            unit="15001"
                        },
                        new SARQPAttributeDTO()
                        {
                            name="pressureDiff",
                            value=dPoint.PressureLoss.ToString(),
                            unit="19001"
                        },
                        new SARQPAttributeDTO()
                        {
                            name="soundLevel",
                            value=dPoint.SoundLevel.ToString(),
                            unit="25002"
                        },
                    }.ToList();
                dto.lineasBIM = _GEOLines;
                // The limit match key is characters 0–7 plus characters 11–12 of nwCod, skipping
                // 8–10. For example, "abcdefghijklm" gives "abcdefghlm", and an nwCod shorter than
                // 13 characters throws. This call also fills _longDescription, which the next line
                // reads.
                dto.dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => x.Type.Contains(nwCod.Substring(0, 8) + nwCod.Substring(11, 2)))));
                dto.longDescription = _longDescription;
                // componentType is written only when the withBIMTrimble flag is on.
                if (withBIMTrimble) { dto.componentType = nameof(componentType.airOutlet); }
                dto.cadGeometryVariables = new List<SARQPVariableGeoDTO>
                {
                    new SARQPVariableGeoDTO
                    {
                        // The geometry variables L, B and N come directly from the data point. N
                        // is the same slot count that is passed to the calculator as Ranura.
                        name="L",value=_dPoint.L.ToString()
                    },
                    new SARQPVariableGeoDTO
                    {
                        name="B",
                        value=_dPoint.B.ToString()
                    },
                    new SARQPVariableGeoDTO
                    {
                        name="N",value=_dPoint.Difusers.ToString()
                    },
                }.ToList();
                using (var mse = new MemoryStream())
                {
                    using (var sw = new StreamWriter(mse, System.Text.Encoding.UTF8))
                    {
                        // The DTO is serialized as UTF-8 into memory, and the bytes are decoded
                        // back into the string that is returned.
                        var xs = new System.Xml.Serialization.XmlSerializer(typeof(SARPExportDTO));
                        xs.Serialize(sw, dto);
                        mse.Position = 0;
                        snapshot = System.Text.Encoding.UTF8.GetString(mse.ToArray());
                    }
                }
            }
            catch (Exception)
            {
                throw new Exception("BIM");
            }
            return snapshot;
        }
    }
}
