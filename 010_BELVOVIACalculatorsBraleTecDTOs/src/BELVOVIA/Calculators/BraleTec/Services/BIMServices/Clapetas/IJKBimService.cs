/*
 * Specializes IBimService for the JK DTO family over AirUnitsDTO and adds settable idioma and
 * dPoint members.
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
    public interface IJKBimService : IBimService<
        JKLimitDTO,
        JKCalculationDTO,
        AirUnitsDTO,
        JKDataArrayDTO,
        JKVariableGeoDTO,
        JKParameterDTO>
    {
        /// <summary>
        /// These two properties are declared here, not in IBimService, so callers need the
        /// IJKBimService type to reach them.
        /// </summary>
        string idioma { get; set; }
        JKDataPointDTO dPoint { get; set; }
    }
}
