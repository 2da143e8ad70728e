/*
 * Binds the generic BIM service contract to the HK limit, calculation, data-array, geometry and
 * parameter DTOs with AirUnitsDTO units.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs;

namespace BELVOVIA.Calculators.BraleTec.Services.BIMServices.Clapetas
{
    /// <summary>
    /// HKDataArrayDTO must derive from DataArrayDTO&lt;AirUnitsDTO&gt;, since IBimService ties the
    /// data-array argument to the units argument.
    /// </summary>
    public interface IHKBimService : IBimService<
        HKLimitDTO,
        HKCalculationDTO,
        AirUnitsDTO,
        HKDataArrayDTO,
        HKVariableGeoDTO,
        HKParameterDTO>
    {
        string idioma { get; set; }
        HKDataPointDTO dPoint { get; set; }
    }
}
