/*
 * Builds the XML export for a VMPR regulator. Setting dPoint resolves the geometry file, reloads
 * the parameter file and selects the parameter that matches the code. CreateExport then samples
 * airflows from the matching limits, runs a fresh clsVMP for each sample and serializes the
 * result. dPoint must be assigned first, because the export reads _dPoint, _GEOLines, _Parameter
 * and the _longDescription that CreateOutComes fills. The geometry variables come from the
 * selected parameter, not from the data point.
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
using BELVOVIA.Calculators.BraleTec.Interfaces.BIMInterfaces;
using ZenvaLio.Reguladores;
using System;
using System.Collections.Generic;
using System.Linq;

namespace BELVOVIA.Calculators.BraleTec.Services.BIMServices.Reguladores
{
    public class VMPRBimService : BimService<VMPRLimitDTO, VMPRCalculationDTO, AirUnitsDTO, VMPRDataArrayDTO, VMPRlimitsDTO, VMPRVariableGeoDTO, VMPRParameterDTO, VMPRParametersDTO>, IVMPRBimService
    {
        #region propertys
        /// <summary>
        /// The constructor creates this calculator, and CreateOutComes replaces it with a new
        /// instance for every calculation.
        /// </summary>
        private IVMP _SLdlVMPR;
        private string _idioma;
        /// <summary>
        /// The language is kept in _idioma as well as on the current calculator, so it can be
        /// reapplied to each calculator that CreateOutComes creates.
        /// </summary>
        public string idioma
        {
            get { return _idioma; }
            set { _idioma = value; _SLdlVMPR.Idioma = value; }
        }
        private VMPRDataPointDTO _dPoint;
        private string _newCode;
        /// <summary>
        /// Assigning a data point clears the cached description and reloads the geometry lines. It
        /// also calls ChargeParameters and selects the parameter whose Type contains the first
        /// eight characters of the code. A code shorter than eight characters throws in this
        /// setter.
        /// </summary>
        public VMPRDataPointDTO dPoint
        {
            get
            {
                return _dPoint;
            }
            set
            {
                _dPoint = value;
                _longDescription = null;
                _newCode = _dPoint.Type;
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
                 ChargeParameters(_RutaPARAMETERS + "Reguladores.VMPRParameters.xml");
                _Parameter = GetOneParameters(pa => pa.Type.Contains(_newCode.Substring(0, 8)));
            }
        }
        /// <summary>
        /// This parameter is chosen when dPoint is set, and its NW, L and d2 feed the export's
        /// geometry variables.
        /// </summary>
        private VMPRParameterDTO _Parameter;

        #endregion

        #region constructor
        public VMPRBimService()
            : base(@"BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Reguladores.VMPRLimits.xml")
        {
            this._SLdlVMPR = new clsVMP();
        }
        #endregion

        #region methodts

        /// <summary>
        /// Keeps the first and sixth dash-separated parts and replaces parts two to four with x.
        /// The fifth part collapses FF1 or FF2 to FFx and MF1 or MF2 to MFx, and any other value is
        /// kept as is. The seventh part stays only when it is E000 and otherwise becomes E0xx, so
        /// P0-P1-P2-P3-MF2-P5-E012 gives P0-x-x-x-MFx-P5-E0xx. Fewer than seven parts throws
        /// IndexOutOfRangeException.
        /// </summary>
        public override string GEOFileName(string nwCod)
        {
            var parts = nwCod.Split('-');
            var filterType = parts[4];
            switch (filterType)
            {
                case "FF1":
                case "FF2":
                    filterType = "FFx";
                    break;
                case "MF1":
                case "MF2":
                    filterType = "MFx";
                    break;
            }
            var doorFrame = parts[6];
            if (!doorFrame.Equals("E000"))
            {
                doorFrame = "E0xx";
            }
            string name = $"{parts[0]}-{"x"}-{"x"}-{"x"}-{filterType}-{parts[5]}-{doorFrame}";
            return string.Format(_RutaGEO + "Reguladores.VMPR.{0}.vdi", name);
        }

        // Calculations
        public override IEnumerable<VMPRCalculationDTO> CreateCalculators(VMPRLimitDTO Limit)
        {
            // Splits Min..Max into seven equal steps and emits eight rounded airflows, Min and Max
            // included. For Min 100 and Max 800 the step is 100, giving 100, 200, ..., 800.
            // double.Parse throws if Min or Max is not a number.
            double min = double.Parse(Limit.Min);
            double max = double.Parse(Limit.Max);

            var calcs = new List<VMPRCalculationDTO>();
            const int partitions = 7;
            for (int i = 0; i <= partitions; i++)
            {
                calcs.Add(new VMPRCalculationDTO
                {
                    Type = Limit.Type,
                    AirFlow = (int)Math.Round((min + ((max - min) / partitions) * i), 0)
                });
            }
            return calcs;
        }
        public override IEnumerable<VMPRCalculationDTO> CreateCalculators(IEnumerable<VMPRLimitDTO> Limits)
        {
            // Applies the same sampling to every limit in order, so n limits give 8n calculations
            // and no limits give an empty list.
            var calcs = new List<VMPRCalculationDTO>();
            foreach (var Limit in Limits)
            {
                double min = double.Parse(Limit.Min);
                double max = double.Parse(Limit.Max);

                const int partitions = 7;
                for (int i = 0; i <= partitions; i++)
                {
                    calcs.Add(new VMPRCalculationDTO
                    {
                        Type = Limit.Type,
                        AirFlow = (int)Math.Round((min + ((max - min) / partitions) * i), 0)
                    });
                }
            }
            return calcs;
        }

        // Calculate outcomes
        public override VMPRDataArrayDTO CreateOutComes(IEnumerable<VMPRCalculationDTO> Calculations)
        {
            // airflowMinMax joins the smallest and largest sampled airflow with a semicolon, for
            // example 100;800. All outcomes go into the one setting created here.
            var controller = new VMPRDataArrayDTO
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new AirUnitsDTO(),
                airflowMinMax = $"{Calculations.Min(cal => cal.AirFlow)};{Calculations.Max(cal => cal.AirFlow)}",
                Settings = new List<VMPRSettingDTO>
                {
                    new VMPRSettingDTO
                    {
                        name = "100",
                        OutComes = new List<VMPROutcomeDTO>()
                    }
                }.ToArray()
            };

            foreach (var Calculation in Calculations)
            {
                // A new calculator for each sample keeps results from carrying over between
                // airflows. The language is copied from _idioma because the replaced instance held
                // it.
                _SLdlVMPR = new clsVMP();
                _SLdlVMPR.Idioma = _idioma;
                _SLdlVMPR.Modelo = "VMPR";
                _SLdlVMPR.Material = dPoint.Material;
                _SLdlVMPR.Conexion = dPoint.Ductconnection;
                _SLdlVMPR.DS = dPoint.DS;
                _SLdlVMPR.Motor = dPoint.Motor;
                _SLdlVMPR.VZU = Calculation.AirFlow;
                _SLdlVMPR.AP = dPoint.PressureLoss;
                // This model takes a duct connection and a diameter parsed from the calculation's
                // NW. int.Parse throws if NW is not a whole number.
                _SLdlVMPR.Diametro = int.Parse(Calculation.NW);
                _SLdlVMPR.DiametroX = 0;
                _SLdlVMPR.LwaST = 100;
                _SLdlVMPR.LwaAB = 100;
                _SLdlVMPR.limitesVk = new int[2] { 1, 10 };
                // Inputs must all be set before Iniciame and llenaModelos run, and GetVmpro is
                // read only after both.
                _SLdlVMPR.Iniciame();
                _SLdlVMPR.llenaModelos();
                foreach (var objVMP in _SLdlVMPR.GetVmpro)
                {
                    // The description is taken once per product and kept until dPoint changes.
                    if (string.IsNullOrEmpty(_longDescription))
                        _longDescription = objVMP.TEXTO;

                    // Each calculator result becomes one outcome carrying the sampled airflow and
                    // the pressure loss and sound level that were returned.
                    controller.Settings[0].OutComes.Add(new VMPROutcomeDTO
                    {
                        Type = Calculation.Type,
                        AirFlow = Calculation.AirFlow,
                        PressureLoss = objVMP.AP,
                        SoundLevel = objVMP.LWAst
                    });
                }
            }

            return controller;
        }

        // Create object that represents the SDD
        public override string CreateExport(string nwCod)
        {
            string xSDD;
            try
            {
                var sddObject = new VMPRExportDTO();
                // The attributes copy airflow, pressure difference and sound level from the
                // current data point.
                sddObject.orderCode = nwCod;
                sddObject.attributes = new List<VMPRAttributeDTO>()
                {
                    new VMPRAttributeDTO()
                    {
                        name = "airFlow",
                        value = dPoint.AirFlow.ToString(),
                        unit = "15001"
                    },
                    new VMPRAttributeDTO()
                    {
                        name = "pressureDiff",
                        value = dPoint.PressureLoss.ToString(),
                        unit = "19001"
                    },
                    new VMPRAttributeDTO()
                    {
                        name = "soundLevel",
                        value = dPoint.SoundLevel.ToString(),
                        unit = "25002"
                    }
                };
                sddObject.lineasBIM = _GEOLines;

                // Limits are selected when their Type contains the first eight characters of the
                // code, the same prefix used to pick _Parameter.
                var codes = GetBySpecLimit(x => x.Type.Contains(nwCod.Substring(0, 8)));
                sddObject.dataArray = CreateOutComes(CreateCalculators(codes));
                // This must come after CreateOutComes, because that call fills _longDescription.
                sddObject.longDescription = _longDescription;
                if (withBIMTrimble)
                {
                    sddObject.componentType = "throttle";
                }
                // All three values come from _Parameter. The diameter variable is named d2 for
                // Trimble exports and D2 otherwise.
                sddObject.cadGeometryVariables = new List<VMPRVariableGeoDTO>()
                {
                    new VMPRVariableGeoDTO(){ name="NW",value=_Parameter.NW.ToString()},
                    new VMPRVariableGeoDTO(){ name="L",value=_Parameter.L.ToString()},
                    new VMPRVariableGeoDTO(){ name=withBIMTrimble ?"d2":"D2",value=_Parameter.d2.ToString()},
                };
                using (var memoryStream = new System.IO.MemoryStream())
                {
                    using (var writer = new System.IO.StreamWriter(memoryStream, System.Text.Encoding.UTF8))
                    {
                        // The export object is written as XML into memory, and the bytes are
                        // decoded as UTF-8 to give the returned string.
                        var serializer = new System.Xml.Serialization.XmlSerializer(typeof(VMPRExportDTO));
                        serializer.Serialize(writer, sddObject);
                        memoryStream.Position = 0;
                        xSDD = System.Text.Encoding.UTF8.GetString(memoryStream.ToArray());
                    }
                }
            }
            catch
            {
                // Any failure inside the block, such as a parse, index or calculator error,
                // reaches the caller as a plain Exception with message BIM.
                throw new System.Exception("BIM");
            }

            return xSDD;

        }
        #endregion
    }
}
