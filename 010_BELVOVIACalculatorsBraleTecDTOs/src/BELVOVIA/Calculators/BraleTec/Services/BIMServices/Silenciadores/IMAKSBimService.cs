/*
 * Gives the MAKS silencer service its contract: the generic BIM operations with MAKS limit,
 * calculation, units, data-array and geometry-variable types, the shared XParameterDTO for
 * parameters, and a settable language string and MAKS data point.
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
    /// MAKS service; binds IBimService to the MAKS types.
    /// </summary>
    public interface IMAKSBimService : IBimService<
        MAKSLimitDTO,
        MAKSCalculationDTO,
        MAKSUnitsDTO,
        MAKSDataArrayDTO,
        MAKSVariableGeoDTO,
        XParameterDTO>
    {
        string idioma { get; set; }
        MAKSDataPointDTO dPoint { get; set; }
    }
}
