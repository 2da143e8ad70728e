/*
 * Binds IBimService to the COMBIDSC limit, calculation, data-array, geometry and parameter DTOs
 * with AirUnitsDTO units.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs;

namespace BELVOVIA.Calculators.BraleTec.Services.BIMServices.Combis
{
    public interface ICOMBIDSCBimService : IBimService<
        COMBIDSCLimitDTO,
        COMBIDSCCalculationDTO,
        AirUnitsDTO,
        COMBIDSCDataArrayDTO,
        COMBIDSCVariableGeoDTO,
        COMBIDSCParameterDTO>
    { string idioma { get; set; }
        /// <summary>
        /// idioma and dPoint are declared here rather than in IBimService, so code typed against
        /// the generic IBimService cannot see them.
        /// </summary>
        COMBIDSCDataPointDTO dPoint { get; set; }    }
}
