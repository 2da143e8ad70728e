/*
 * Specializes the generic BIM service contract for BKPEN limits, calculations, data arrays,
 * geometry and parameters, with AirUnitsDTO units.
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
    public interface IBKPENBimService : IBimService<
        BKPENLimitDTO,
        BKPENCalculationDTO,
        AirUnitsDTO,
        BKPENDataArrayDTO,
        BKPENVariableGeoDTO,
        BKPENParameterDTO>
    { string idioma { get; set; } 
        /// <summary>
        /// Typed as BKPENDataPointDTO; like idioma it is declared here, so a reference typed as the
        /// generic IBimService does not expose it.
        /// </summary>
        BKPENDataPointDTO dPoint { get; set; }    }
}
