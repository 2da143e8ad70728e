/*
 * Fixes IBimService's six type arguments to the BKAEN DTOs and AirUnitsDTO, and adds idioma and
 * dPoint properties.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs;

namespace BELVOVIA.Calculators.BraleTec.Services.BIMServices.Compuertas
{
    /// <summary>
    /// BKAENDataArrayDTO has to derive from DataArrayDTO&lt;AirUnitsDTO&gt;, because the generic
    /// contract ties its data-array argument to the units argument.
    /// </summary>
    public interface IBKAENBimService : IBimService<
        BKAENLimitDTO,
        BKAENCalculationDTO,
        AirUnitsDTO,
        BKAENDataArrayDTO,
        BKAENVariableGeoDTO,
        BKAENParameterDTO>
    {
        string idioma { get; set; }
        BKAENDataPointDTO dPoint { get; set; }
    }
}
