/*
 * Binds IBimService to the DQF limit, calculation, data-array, geometry and parameter DTOs with
 * AirUnitsDTO units, plus idioma and dPoint.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs;

namespace BELVOVIA.Calculators.BraleTec.Services.BIMServices.Difusores
{
    public interface IDQFBimService : IBimService<
        DQFLimitDTO,
        DQFCalculationDTO,
        AirUnitsDTO,
        DQFDataArrayDTO,
        DQFVariableGeoDTO,
        DQFParameterDTO>
    { string idioma { get; set; }
        /// <summary>
        /// Declared beside idioma outside IBimService, so reaching it needs an IDQFBimService or
        /// implementation reference.
        /// </summary>
        DQFDataPointDTO dPoint { get; set; }}
}
