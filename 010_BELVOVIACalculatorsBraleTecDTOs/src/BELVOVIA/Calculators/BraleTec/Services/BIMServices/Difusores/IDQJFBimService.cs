/*
 * Binds the generic BIM service contract to the DQJF limit, calculation, data-array, geometry and
 * parameter DTOs with AirUnitsDTO units.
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
    /// DQJFDataArrayDTO must derive from DataArrayDTO&lt;AirUnitsDTO&gt;; each argument also needs
    /// a public parameterless constructor.
    /// </summary>
    public interface IDQJFBimService : IBimService<
        DQJFLimitDTO,
        DQJFCalculationDTO,
        AirUnitsDTO,
        DQJFDataArrayDTO,
        DQJFVariableGeoDTO,
        DQJFParameterDTO>
    {
        string idioma { get; set; }
        DQJFDataPointDTO dPoint { get; set; }
    }
}
