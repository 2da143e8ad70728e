/*
 * Builds the BIM export XML for one quadratic diffuser selection. Assigning dPoint has to come
 * first. It stores the order code, clears the cached long description, picks the matching
 * parameter row and loads the GEO lines. CreateExport then selects limit rows by a prefix of the
 * code and spreads each limit into eight airflow samples with CreateCalculators. CreateOutComes
 * runs a fresh diffuser calculator for each sample, and CreateExport serializes the attributes,
 * outcomes, GEO lines and geometry variables into one string. The state set by dPoint and the long
 * description captured in CreateOutComes are read later by CreateExport, so the call order
 * matters.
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
    /// This is the service for quadratic air diffusers Items.
    /// </summary>
    /// <seealso cref="BELVOVIA.Calculators.BraleTec.Services.BIMServices.BimService{BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs.QALimitDTO, BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs.QACalculationDTO, BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs.AirUnitsDTO, BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs.QADataArrayDTO, BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs.QAlimitsDTO, BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs.QAVariableGeoDTO, BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs.QAParameterDTO, BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs.QAParametersDTO}" />
    /// <seealso cref="IQABimService" />
    public class QABimService : BimService<QALimitDTO, QACalculationDTO, AirUnitsDTO, QADataArrayDTO, QAlimitsDTO, QAVariableGeoDTO, QAParameterDTO, QAParametersDTO>, IQABimService
    {
        /// <summary>
        /// The qa
        /// </summary>
        private IQA _QA;

        /// <summary>
        /// The idioma
        /// </summary>
        private string _idioma;

        /// <summary>
        /// The d point
        /// </summary>
        private QADataPointDTO _dPoint;

        /// <summary>
        /// The new code
        /// </summary>
        private string _newCode;

        /// <summary>
        /// _Parameter
        /// </summary>
        private QAParameterDTO _Parameter;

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
                // The language is also pushed to the current calculator. CreateOutComes replaces
                // that object for each sample and copies _idioma into every new one, so later
                // calculations take the language from the field.
                _QA.Idioma = value;
            }
        }

        /// <summary>
        /// Gets or sets the d point.
        /// </summary>
        /// <value>
        /// The d point.
        /// </value>
        public QADataPointDTO dPoint
        {
            get
            {
                return _dPoint;
            }
            set
            {
                _dPoint = value;
                // The data point's Type is the order code used for parameter matching, the GEO
                // lookup and every calculator run. It must be at least 14 characters long, or the
                // Substring call below throws.
                _newCode = _dPoint.Type;
                // Cleared so that the next CreateOutComes run captures the description for this
                // selection instead of keeping the previous one.
                _longDescription = null;
                // Parameters are loaded again on every assignment, before the lookup below uses
                // them.
                ChargeParameters(_RutaPARAMETERS + "Difusores.QAParameters.xml");
                // The match key is characters 0–2 followed by characters 5–13 of the code,
                // skipping characters 3 and 4. For example, the code "abcdefghijklmn" gives the
                // key "abcfghijklmn", which is then looked for inside each parameter Type.
                _Parameter = GetOneParameters(x => x.Type.Contains(_newCode.Substring(0,3) + _newCode.Substring(5,9)));
                // TEILIG from the matched parameter is appended as one more dash segment before
                // the GEO name is built. A code with eight dash segments therefore supplies the
                // ninth segment that GEOFileName reads.
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode + "-" + _Parameter.TEILIG));
            }
        }
        /// <summary>
        /// Initializes a new instance of the <see cref="QABimService"/> class.
        /// </summary>
        public QABimService() : base(@"BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Difusores.QALimits.xml")
        {
            // Created here so that the idioma setter has an object to write to before any
            // calculation runs.
            _QA = new clsQA();
        }

        /// <summary>
        /// Gets the geo file Name.
        /// </summary>
        /// <param name="nwCod">The nw COD.</param>
        /// <returns></returns>
        public override string GEOFileName(string nwCod)
        {
            // Segments 0, 1 and 8 are kept and segments 2 to 7 become "x", so at least nine
            // dash-separated segments are needed or the indexing throws. For example,
            // "A-B-c-d-e-f-g-h-T" becomes a path ending in "Difusores.QA.A-B-x-x-x-x-x-x-T.vdi".
            var Referencias = nwCod.Split('-');
            var unif = Referencias[0] + "-" + Referencias[1] + "-" + "x" + "-" + "x" + "-" + "x" + "-" + "x" + "-" + "x" + "-" + "x" + "-" + Referencias[8];
            var wayGEO = _RutaGEO + "Difusores.QA." + unif + ".vdi";
            return wayGEO;
        }

        /// <summary>
        /// Creates the calculators.
        /// </summary>
        /// <param name="Limit">The limit.</param>
        /// <returns></returns>
        public override IEnumerable<QACalculationDTO> CreateCalculators(QALimitDTO Limit)
        {
            // Min and Max arrive as text and are parsed with double.Parse under the current
            // culture. Text that does not parse throws.
            var Min = double.Parse(Limit.Min);
            var Max = double.Parse(Limit.Max);
            List<QACalculationDTO> cals = new List<QACalculationDTO>();
            // Eight samples (i from 0 to 7) split the range into seven equal steps, each rounded
            // to a whole airflow. For example, Min 0 and Max 10 give 0, 1, 3, 4, 6, 7, 9, 10. A
            // range narrower than seven repeats values, and a Max below Min gives a descending
            // list.
            for (int i = 0; i <=7; i++)
            {
                cals.Add(new QACalculationDTO { Type = Limit.Type, AirFlow = (int)Math.Round(Min + (Max - Min) / 7d * i, 0) });
            }
            return cals;
        }

        /// <summary>
        /// Creates the calculators.
        /// </summary>
        /// <param name="Limits">The limits.</param>
        /// <returns></returns>
        public override IEnumerable<QACalculationDTO> CreateCalculators(IEnumerable<QALimitDTO> Limits)
        {
            // Applies the same eight-sample spread as the single-limit overload to each limit in
            // turn and concatenates the results. So n limits give 8n calculations, and no limits
            // give an empty list.
            var cals = new List<QACalculationDTO>();
            foreach (var Limit in Limits)
            {
                var Min = double.Parse(Limit.Min);
                var Max = double.Parse(Limit.Max);
                for (int i = 0; i <= 7; i++)
                {
                    cals.Add(new QACalculationDTO { Type = Limit.Type, AirFlow = (int)Math.Round(Min + (Max - Min) / 7d * i, 0) });
                }
            }
            return cals;
        }

        /// <summary>
        /// Creates the out comes.
        /// </summary>
        /// <param name="Calculations">The calculations.</param>
        /// <returns></returns>
        public override QADataArrayDTO CreateOutComes(IEnumerable<QACalculationDTO> Calculations)
        {
            QADataArrayDTO DTO = new QADataArrayDTO();
            DTO.airTerminalFunction = _dPoint.AirThrow;
            DTO.units = new AirUnitsDTO();
            // Stored as "min;max" of the sampled airflows. Min and Max throw on an empty sequence,
            // so at least one calculation is required.
            DTO.airflowMinMax = $"{Calculations.Min(cal => cal.AirFlow)};{Calculations.Max(cal => cal.AirFlow)}";
            // Every outcome goes into this single setting named "100", which is looked up again by
            // name for each diffuser below.
            DTO.Settings = new List<QASettingDTO>
            {
                new QASettingDTO
                {
                    name = "100",
                    OutComes = new List<QAOutcomeDTO>()
                }
            }.ToArray();
            foreach (var calc in Calculations)
            {
                // A new calculator is built for each sample, and the language is set again from
                // _idioma on each new object.
                _QA = new clsQA();
                _QA.Idioma = _idioma;
                _QA.TIPO = calc.Model;
                // NW and L are text on the calculation and are parsed with int.Parse, which throws
                // on text that is not a number.
                _QA.NW = int.Parse(calc.NW); //NW
                _QA.NWx = 0; //NW
                _QA.L = int.Parse(calc.L);
                _QA.Aire = "Z";
                _QA.Temperatura = "F";
                _QA.VZU = calc.AirFlow;
                // These result fields are zeroed before the run. The inputs are the model, size,
                // airflow, the fixed "Z" and "F" settings and the order code.
                _QA.LWA = 0;
                _QA.APT = 0;
                _QA.X = 0;
                _QA.Y = 0;
                _QA.Vmax = 0;
                _QA.Atoh = 0;
                _QA.Atok = 0;
                _QA.Xkr = 0;
                _QA.Yh = 0;
                _QA.I = 0;
                _QA.Tv = 0;
                _QA.NuevoCodigo = _newCode;
                // After misModelos runs, each entry in getDifusores becomes one outcome, with its
                // APT as the pressure loss and its LWA as the sound level.
                _QA.misModelos();
                foreach (var diffuser in _QA.getDifusores)
                {
                    // The first non-empty diffuser text is kept for the whole export. Later
                    // samples do not overwrite it, and it stays set until dPoint is assigned
                    // again.
                    if (string.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = diffuser.TEXTO;
                    }
                    DTO.Settings.FirstOrDefault(x => x.name.Equals("100")).OutComes.Add(new QAOutcomeDTO
                    {
                        Type = calc.Type,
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
            // Builds the export from the state left by the dPoint setter, so dPoint must already
            // be assigned. Any failure, including a short code or a parse error, is rethrown as a
            // plain Exception with the message "BIM" and no inner exception.
            string snapshot;
            try
            {
                var dto = new QAExportDTO();
                dto.orderCode = nwCod;
                dto.attributes = new List<QAAttributeDTO>
                    {
                        new QAAttributeDTO()
                        {
                            // Attribute values come from the selected data point, and the unit
                            // codes are fixed strings.
                            name="airFlow",
                            value=dPoint.AirFlow.ToString(),
                            unit="15001"
                        },
                        new QAAttributeDTO()
                        {
                            name="pressureDiff",
                            value=dPoint.PressureLoss.ToString(),
                            unit="19001"
                        },
                        new QAAttributeDTO()
                        {
                            name="soundLevel",
                            value=dPoint.SoundLevel.ToString(),
                            unit="25002"
                        },
                    }.ToList();
                dto.lineasBIM = _GEOLines;
                // Limits are chosen by the first 14 characters of nwCod, which throws if nwCod is
                // shorter, and each is expanded to eight samples and calculated. This call also
                // fills _longDescription, so it must run before the next line reads it.
                dto.dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => x.Type.Contains(nwCod.Substring(0,14)))));
                dto.longDescription = _longDescription;
                // componentType is set only when the withBIMTrimble flag is on.
                if (withBIMTrimble) { dto.componentType = nameof(componentType.airOutlet); }
                dto.cadGeometryVariables = new List<QAVariableGeoDTO>
                {
                    new QAVariableGeoDTO
                    {
                        // The geometry variables come from the parameter row chosen when dPoint
                        // was set.
                        name="L",value=_Parameter.L.ToString()
                    },
                    new QAVariableGeoDTO
                    {
                        name="T",
                        value=_Parameter.T.ToString()
                    },
                    new QAVariableGeoDTO
                    {
                        name="SD",
                        value=_Parameter.SD.ToString()
                    },
                    new QAVariableGeoDTO
                    {
                        name="DD",
                        value=_Parameter.DD.ToString()
                    }
                }.ToList();
                using (var mse = new MemoryStream())
                {
                    using (var sw = new StreamWriter(mse, System.Text.Encoding.UTF8))
                    {
                        // The DTO is serialized as UTF-8 through the StreamWriter into memory, and
                        // the bytes are decoded back into the returned string.
                        var xs = new System.Xml.Serialization.XmlSerializer(typeof(QAExportDTO));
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
