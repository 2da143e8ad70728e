/*
 * Fixes IBimService to the DQJ limit, calculation, data-array and parameter DTOs over AirUnitsDTO,
 * and adds idioma and dPoint.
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
    /// <summary>
    /// Geometry uses the VariableGeoDTO base itself rather than a DQJ-specific subclass, as the
    /// COMBIDQJ service interface also does.
    /// </summary>
    public interface IDQJBimService : IBimService<
        DQJLimitDTO,
        DQJCalculationDTO,
        AirUnitsDTO,
        DQJDataArrayDTO,
        VariableGeoDTO,
        DQJParameterDTO>
    { string idioma { get; set; }
        DQJDataPointDTO dPoint { get; set; }}
}
