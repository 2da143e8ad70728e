/*
 * Builds the XML export for a VMPQ regulator. Setting dPoint picks a geometry file from the
 * product code and loads its lines. CreateExport then samples airflows from the matching limits,
 * runs a fresh clsVMP for each sample and serializes the result with XmlSerializer. dPoint must be
 * set before CreateExport, because the export reads _dPoint, _GEOLines and the _longDescription
 * that CreateOutComes fills as a side effect.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.AttributesDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.ExportsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.OutcomesDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs;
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
    public class VMPQBimService : BimService<VMPQLimitDTO, VMPQCalculationDTO, AirUnitsDTO, VMPQDataArrayDTO, VMPQlimitsDTO, VMPQVariableGeoDTO,XParameterDTO, XParametersDTO>, IVMPQBimService
    {
        #region propertys
        /// <summary>
        /// The constructor creates this calculator, and CreateOutComes replaces it with a new
        /// instance for every calculation.
        /// </summary>
        private IVMP _SLdlVMPQ;
        private string _idioma;
        /// <summary>
        /// The language is stored in _idioma as well as on the current calculator, so
        /// CreateOutComes can copy it onto each new calculator it creates.
        /// </summary>
        public string idioma
        {
            get { return _idioma; }
            set { _idioma = value; _SLdlVMPQ.Idioma = value; }
        }
        private VMPQDataPointDTO _dPoint;
        private string _newCode;
        /// <summary>
        /// Assigning a data point clears the cached long description and reloads the geometry lines
        /// for its code, so nothing from the previous product is reused.
        /// </summary>
        public VMPQDataPointDTO dPoint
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
            }
        }
        #endregion

        #region constructor
        public VMPQBimService()
            : base(@"BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Reguladores.VMPQLimits.xml")
        {
            this._SLdlVMPQ = new clsVMP();
        }
        #endregion

        #region methodts

        /// <summary>
        /// Keeps the first and sixth dash-separated parts and replaces parts two to five with x.
        /// The seventh part stays only when it is E000 and otherwise becomes E0xx, so
        /// P0-P1-P2-P3-P4-P5-E012 gives P0-x-x-x-x-P5-E0xx. A code with fewer than seven parts
        /// throws IndexOutOfRangeException.
        /// </summary>
        public override string GEOFileName(string nwCod)
        {
            var parts = nwCod.Split('-');
            var doorFrame = parts[6];
            if (!doorFrame.Equals("E000"))
            {
                doorFrame = "E0xx";
            }
            string name = $"{parts[0]}-{"x"}-{"x"}-{"x"}-{"x"}-{parts[5]}-{doorFrame}";
            return string.Format(_RutaGEO + "Reguladores.VMPQ.{0}.vdi", name);


        }

        // Calculations
        public override IEnumerable<VMPQCalculationDTO> CreateCalculators(VMPQLimitDTO Limit)
        {
            // Splits Min..Max into seven equal steps and emits eight airflows, Min and Max
            // included, each rounded with Math.Round. For Min 0 and Max 10 the step is about 1.43,
            // so i = 1 gives 1 and i = 2 gives 3. double.Parse throws if Min or Max is not a
            // number.
            double min = double.Parse(Limit.Min);
            double max = double.Parse(Limit.Max);

            var calcs = new List<VMPQCalculationDTO>();
            const int partitions = 7;
            for (int i = 0; i <= partitions; i++)
            {
                calcs.Add(new VMPQCalculationDTO
                {
                    Type = Limit.Type,
                    AirFlow = (int)Math.Round((min + ((max - min) / partitions) * i), 0)
                });
            }
            return calcs;
        }
        public override IEnumerable<VMPQCalculationDTO> CreateCalculators(IEnumerable<VMPQLimitDTO> Limits)
        {
            // Applies the same eight-point sampling to every limit in turn, so n limits give 8n
            // calculations in limit order.
            var calcs = new List<VMPQCalculationDTO>();
            foreach (var Limit in Limits)
            {
                double min = double.Parse(Limit.Min);
                double max = double.Parse(Limit.Max);

                const int partitions = 7;
                for (int i = 0; i <= partitions; i++)
                {
                    calcs.Add(new VMPQCalculationDTO
                    {
                        Type = Limit.Type,
                        AirFlow = (int)Math.Round((min + ((max - min) / partitions) * i), 0)
                    });
                }
            }
            return calcs;
        }

        // Calculate outcomes
        public override VMPQDataArrayDTO CreateOutComes(IEnumerable<VMPQCalculationDTO> Calculations)
        {
            // airflowMinMax joins the smallest and largest sampled airflow with a semicolon, for
            // example 0;10. Every outcome goes into the single setting created here.
            var controller = new VMPQDataArrayDTO
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new AirUnitsDTO(),
                airflowMinMax = $"{Calculations.Min(cal => cal.AirFlow)};{Calculations.Max(cal => cal.AirFlow)}",
                Settings = new List<VMPQSettingDTO>
                {
                    new VMPQSettingDTO
                    {
                        name = "100",
                        OutComes = new List<VMPQOutcomeDTO>()
                    }
                }.ToArray()
            };

            foreach (var Calculation in Calculations)
            {
                // A new calculator for each sample keeps one airflow's state from reaching the
                // next. The language comes from _idioma because the instance that held it has just
                // been replaced.
                _SLdlVMPQ = new clsVMP();
                _SLdlVMPQ.Idioma = _idioma;
                _SLdlVMPQ.Modelo = "VMPQ";
                _SLdlVMPQ.Material = dPoint.Material;
                _SLdlVMPQ.DS = dPoint.DS;
                _SLdlVMPQ.Motor = dPoint.Motor;
                _SLdlVMPQ.ZSQ = "";
                _SLdlVMPQ.VZU = Calculation.AirFlow;
                _SLdlVMPQ.AP = dPoint.PressureLoss;
                _SLdlVMPQ.Base = int.Parse(Calculation.B);
                _SLdlVMPQ.BaseX = 0;
                _SLdlVMPQ.Altura = int.Parse(Calculation.H);
                _SLdlVMPQ.AlturaX = 0;
                _SLdlVMPQ.LwaST = 100;
                _SLdlVMPQ.LwaAB = 100;
                _SLdlVMPQ.limitesVk = new int[2] { 1, 10 };
                // All inputs are assigned before Iniciame and llenaModelos are called, and
                // GetVmpro is read only after both.
                _SLdlVMPQ.Iniciame();
                _SLdlVMPQ.llenaModelos();
                foreach (var objVMP in _SLdlVMPQ.GetVmpro)
                {
                    // Only the first non-empty text is kept, until dPoint is set again.
                    if (string.IsNullOrEmpty(_longDescription))
                        _longDescription = objVMP.TEXTO;

                    controller.Settings[0].OutComes.Add(new VMPQOutcomeDTO()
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
                var sddObject = new VMPQExportDTO();
                // The three attributes copy values from the current data point.
                sddObject.orderCode = nwCod;
                sddObject.attributes = new List<VMPQAttributeDTO>()
                {
                    new VMPQAttributeDTO()
                    {
                        name = "airFlow",
                        value = dPoint.AirFlow.ToString(),
                        unit = "15001"
                    },
                    new VMPQAttributeDTO()
                    {
                        name = "pressureDiff",
                        value = dPoint.PressureLoss.ToString(),
                        unit = "19001"
                    },
                    new VMPQAttributeDTO()
                    {
                        name = "soundLevel",
                        value = dPoint.SoundLevel.ToString(),
                        unit = "25002"
                    }
                };
                sddObject.lineasBIM = _GEOLines;

                // Limits are selected when their Type contains the first 12 characters of the
                // code. A shorter code throws here and ends as the BIM exception below.
                var codes = GetBySpecLimit(x => x.Type.Contains(nwCod.Substring(0, 12)));
                sddObject.dataArray = CreateOutComes(CreateCalculators(codes));
                // This must come after CreateOutComes, because that call is what fills
                // _longDescription.
                sddObject.longDescription = _longDescription;
                if (withBIMTrimble)
                {
                    sddObject.componentType = "throttle";
                }
                // B and H come from the data point, while L is always 350.
                sddObject.cadGeometryVariables = new List<VMPQVariableGeoDTO>()
                {
                    new VMPQVariableGeoDTO(){ name="B",value=_dPoint.B.ToString()},
                    new VMPQVariableGeoDTO(){ name="H",value=_dPoint.H.ToString()},
                    new VMPQVariableGeoDTO(){ name="L",value="350"},
                };
                using (var memoryStream = new System.IO.MemoryStream())
                {
                    using (var writer = new System.IO.StreamWriter(memoryStream, System.Text.Encoding.UTF8))
                    {
                        var serializer = new System.Xml.Serialization.XmlSerializer(typeof(VMPQExportDTO));
                        serializer.Serialize(writer, sddObject);
                        memoryStream.Position = 0;
                        xSDD = System.Text.Encoding.UTF8.GetString(memoryStream.ToArray());
                    }
                }
            }
            catch (Exception e)
            {
                // Any failure in the block reaches the caller as a plain Exception whose message
                // is BIM.
                throw new Exception("BIM");
            }

            return xSDD;

        }
        #endregion
    }
}
