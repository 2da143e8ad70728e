/*
 * Gives the RS silencer service its contract: the generic BIM operations with RS limit,
 * calculation, units, data-array and geometry-variable types, the shared XParameterDTO for
 * parameters, and a settable language string and RS data point.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs;

namespace BELVOVIA.Calculators.BraleTec.Services.BIMServices.Silenciadores
{
    /// <summary>
    /// RS service; binds IBimService to the RS types.
    /// </summary>
    public interface IRSBimService : IBimService<
        RSLimitDTO,
        RSCalculationDTO,
        RSUnitsDTO,
        RSDataArrayDTO,
        RSVariableGeoDTO,
        XParameterDTO>
    {
        string idioma { get; set; }
        RSDataPointDTO dPoint { get; set; }
    }
}
