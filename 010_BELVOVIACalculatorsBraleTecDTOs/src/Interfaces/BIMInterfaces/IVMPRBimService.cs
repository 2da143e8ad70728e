/*
 * Gives the VMPR service its contract, importing IBimService from the services namespace: VMPR
 * limit, calculation, data-array and geometry-variable types, the common AirUnitsDTO, its own
 * VMPRParameterDTO, and a settable language string and VMPR data point.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs;
using BELVOVIA.Calculators.BraleTec.Services.BIMServices;

namespace BELVOVIA.Calculators.BraleTec.Interfaces.BIMInterfaces
{
    /// <summary>
    /// VMPR service; binds IBimService to the VMPR types.
    /// </summary>
    public interface IVMPRBimService : IBimService<
        VMPRLimitDTO,
        VMPRCalculationDTO,
        AirUnitsDTO,
        VMPRDataArrayDTO,
        VMPRVariableGeoDTO,
        VMPRParameterDTO>
    {
        string idioma { get; set; }
        VMPRDataPointDTO dPoint { get; set; }
    }
}
