/*
 * Produces a BIM export for a VPEX flow regulator as an XML string. Setting dPoint selects the
 * product, loads its geometry lines from a .vdi file named by GEOFileName and clears the cached
 * long description. CreateExport then filters the base class limits by an order-code prefix,
 * samples eight airflows per matching limit with CreateCalculators, runs each airflow through a
 * freshly configured ClsVPEX in CreateOutComes, and serializes the result into a VPEXExportDTO.
 * dPoint must be set before CreateOutComes or CreateExport is called, and idioma before them if
 * the engine text should use that language.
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
using ZenvaLio.Reguladores;
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.Services.BIMServices.Reguladores
{
    public class VPEXBimService : BimService<VPEXLimitDTO, VPEXCalculationDTO, AirUnitsDTO, VPEXDataArrayDTO, VPEXlimitsDTO, VPEXVariableGeoDTO, XParameterDTO, XParametersDTO>, IVPEXBimService
    {
        #region Attributes
        /// <summary>
        /// Calculation engine; CreateOutComes replaces it for every airflow, so after a run it
        /// holds the last instance configured.
        /// </summary>
        private IVPEX _SLdlVPEX;
        private string _idioma;
        /// <summary>
        /// Selected data point, read by CreateOutComes and CreateExport; both fail while it is
        /// null.
        /// </summary>
        private VPEXDataPointDTO _dPoint;
        private string _newCode;
        #endregion

        #region Constructors / Destructors
        /// <summary>
        /// The base constructor receives the resource name of the VPEX limits XML.
        /// </summary>
        public VPEXBimService() : base("BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Reguladores.VPEXLimits.xml")
        {
            _SLdlVPEX = new ClsVPEX();
        }
        #endregion

        #region Properties
        public string idioma
        {
            get
            {
                return _idioma;
            }
            set
            {
                _idioma = value;
                // CreateOutComes copies _idioma onto each new engine, so the language survives the
                // per-airflow replacement.
                _SLdlVPEX.Idioma = value;
            }
        }

        public VPEXDataPointDTO dPoint
        {
            get
            {
                return _dPoint;
            }
            set
            {
                _dPoint = value;
                // Cleared so that the next CreateOutComes takes its long description from the new
                // product, not the previous one.
                _longDescription = null;
                // A null value throws here, after _dPoint has already been overwritten with null.
                _newCode = _dPoint.Type;
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }
        #endregion

        #region Methods
        public override string GEOFileName(string nwCod)
        {
            // Only segments 0 and 7 are kept; segments 1 to 6 become "x", and anything after index
            // 7 is dropped. Fewer than eight segments throws IndexOutOfRangeException. For
            // example, "A-B-C-D-E-F-G-H" gives _RutaGEO + "Reguladores.VPEX.A-x-x-x-x-x-x-H.vdi".
            string[] d = nwCod.Split('-');
            string e = d[7];
            var newCode = String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}", d[0], "x", "x", "x", "x", "x", "x", e);

            return String.Format(_RutaGEO + "Reguladores.VPEX.{0}.vdi", newCode);
        }

        public override IEnumerable<VPEXCalculationDTO> CreateCalculators(VPEXLimitDTO Limit)
        {
            // double.Parse uses the current culture, so the decimal separator in the limits must
            // match it.
            double qMin = double.Parse(Limit.Min);
            double qMax = double.Parse(Limit.Max);
            List<VPEXCalculationDTO> calculators = new List<VPEXCalculationDTO>();
            // Eight evenly spaced airflows from Min to Max inclusive, rounded half to even. Min 0
            // and Max 10 give 0, 1, 3, 4, 6, 7, 9, 10. A range narrower than seven produces
            // duplicates, and Min above Max gives a descending series.
            for (int i = 0; i <= 7; i++)
            {
                calculators.Add(
                    new VPEXCalculationDTO
                    {
                        Type = Limit.Type,
                        AirFlow = (int)Math.Round(qMin + (qMax - qMin) / 7 * i, 0)
                    }
                    );
            }
            return calculators;
        }

        public override IEnumerable<VPEXCalculationDTO> CreateCalculators(IEnumerable<VPEXLimitDTO> Limits)
        {
            // Same sampling as the single-limit overload, eight entries per limit appended in
            // input order; an empty sequence yields an empty list.
            List<VPEXCalculationDTO> calculators = new List<VPEXCalculationDTO>();
            foreach (VPEXLimitDTO Limit in Limits)
            {
                double qMin = double.Parse(Limit.Min);
                double qMax = double.Parse(Limit.Max);
                for (int i = 0; i <= 7; i++)
                {
                    calculators.Add(
                        new VPEXCalculationDTO
                        {
                            Type = Limit.Type,
                            AirFlow = (int)Math.Round(qMin + (qMax - qMin) / 7 * i, 0)
                        });
                }
            }
            return calculators;
        }

        public override VPEXDataArrayDTO CreateOutComes(IEnumerable<VPEXCalculationDTO> Calculations)
        {
            // Calculations is enumerated three times (Min, Max and the loop), so a lazy sequence
            // is evaluated repeatedly. airflowMinMax is written as "min;max", for example
            // "100;800".
            VPEXDataArrayDTO dataArray = new VPEXDataArrayDTO()
            {
                airTerminalFunction = _dPoint.AirThrow,
                airflowMinMax = String.Format("{0};{1}",
                            Calculations.Min(cal => cal.AirFlow), Calculations.Max(cal => cal.AirFlow)),
                units = new AirUnitsDTO(),
                Settings = new List<VPEXSettingDTO>
                {
                    new VPEXSettingDTO
                    {
                        // Outcomes from every calculation are collected under this one setting.
                        name = "100",
                        OutComes = new List<VPEXOutcomeDTO>()
                    }
                }.ToArray()
            };
            foreach (VPEXCalculationDTO cal in Calculations)
            {
                // A new engine per airflow keeps one run's state out of the next. Between runs
                // only NW and VZU change; the other inputs come from dPoint or fixed values.
                _SLdlVPEX = new ClsVPEX();
                _SLdlVPEX.Idioma = _idioma;
                _SLdlVPEX.Modelo = "VPEX";
                _SLdlVPEX.NW = int.Parse(cal.NW);
                _SLdlVPEX.Motor = dPoint.Motor;
                _SLdlVPEX.MotorTexto = dPoint.MotorText;
                _SLdlVPEX.Modo = dPoint.Mode;
                _SLdlVPEX.Conexion = dPoint.Ductconnection;
                _SLdlVPEX.Compuerta = dPoint.Damper;
                _SLdlVPEX.VZU = cal.AirFlow;
                _SLdlVPEX.VZUbis = 0;
                _SLdlVPEX.VS = 0.0;
                _SLdlVPEX.VSbis = 0.0;
                _SLdlVPEX.AP = dPoint.PressureLoss;
                _SLdlVPEX.NWX = 0;
                _SLdlVPEX.LwaST = 100;
                _SLdlVPEX.LwaAB = 100;
                _SLdlVPEX.limitesVS = new int[] { 1, 13 };
                // GetVPEX is read only after all inputs are assigned and Iniciame then
                // llenaModelos have run.
                _SLdlVPEX.Iniciame();
                _SLdlVPEX.llenaModelos();
                // Each row the engine returns becomes one outcome, so one airflow may add several
                // outcomes or none. Pressure loss and sound level come from the row; type and
                // airflow come from the calculation.
                foreach (objVPEX x in _SLdlVPEX.GetVPEX)
                {
                    // Only the first non-empty text is kept, until dPoint is set again.
                    if (String.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = x.TEXTO;
                    }
                    dataArray.Settings[0].OutComes.Add(new VPEXOutcomeDTO
                    {
                        Type = cal.Type,
                        AirFlow = cal.AirFlow,
                        PressureLoss = x.AP,
                        SoundLevel = x.LWAst
                    });
                }
            }
            return dataArray;
        }

        public override string CreateExport(string nwCod)
        {
            string xml;
            try
            {
                VPEXExportDTO exportVPEX = new VPEXExportDTO();
                if (_dPoint.Variabel)
                {
                    exportVPEX.typeVentilation = "L_VSRV";
                    exportVPEX.shortDescription = "Volumenstromregler variabel";
                }
                else
                {
                    exportVPEX.typeVentilation = "L_VSRK";
                    exportVPEX.shortDescription = "Volumenstromregler konstant";
                }
                exportVPEX.orderCode = nwCod;
                // Values come from the data point's own AirFlow, PressureLoss and SoundLevel, not
                // from the sampled outcomes.
                exportVPEX.attributes = new List<VPEXAttributeDTO> {
                                new VPEXAttributeDTO
                                {
                                    name = "airFlow",
                                    value = dPoint.AirFlow.ToString(),
                                    unit = "15001"
                                },
                                new VPEXAttributeDTO
                                {
                                    name = "pressureDiff",
                                    value = dPoint.PressureLoss.ToString(),
                                    unit = "19001"
                                },
                                new VPEXAttributeDTO
                                {
                                    name = "soundLevel",
                                    value = dPoint.SoundLevel.ToString(),
                                    unit = "25002"
                                }
                            };
                exportVPEX.lineasBIM = _GEOLines;
                // A nwCod shorter than eight characters throws here. This call must come before
                // the next line, since CreateOutComes is what fills _longDescription.
                exportVPEX.dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => x.Type.Contains(nwCod.Substring(0, 8)))));
                exportVPEX.longDescription = _longDescription;
                if (withBIMTrimble)
                {
                    exportVPEX.componentType = "throttle";
                }
                exportVPEX.cadGeometryVariables = new List<VPEXVariableGeoDTO> {
                                    new VPEXVariableGeoDTO
                                    {
                                        name = "NW",
                                        value = _dPoint.NW.ToString()
                                    }
                                };

                // The XML is written into memory through a UTF-8 writer and decoded back, so its
                // declaration names utf-8.
                using (var memoryStream = new MemoryStream())
                using (var writer = new StreamWriter(memoryStream, Encoding.UTF8))
                {
                    XmlSerializer serializer = new XmlSerializer(typeof(VPEXExportDTO));
                    serializer.Serialize(writer, exportVPEX);
                    memoryStream.Position = 0;
                    xml = Encoding.UTF8.GetString(memoryStream.ToArray());
                }
            }
            catch (Exception)
            {
                // Any failure, including a null dPoint or a short nwCod, reaches callers only as
                // an Exception with message "BIM"; the original exception is not attached.
                throw new Exception("BIM");
            }
            return xml;
        }
        #endregion
    }
}
