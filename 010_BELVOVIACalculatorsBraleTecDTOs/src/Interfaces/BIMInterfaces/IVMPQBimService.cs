/*
 * Gives the VMPQ service its contract, importing IBimService from the services namespace: VMPQ
 * limit, calculation, data-array and geometry-variable types, the common AirUnitsDTO, the shared
 * XParameterDTO, and a settable language string and VMPQ data point.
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
    /// VMPQ service; binds IBimService to the VMPQ types.
    /// </summary>
    public interface IVMPQBimService : IBimService<
        VMPQLimitDTO,
        VMPQCalculationDTO,
        AirUnitsDTO,
        VMPQDataArrayDTO,
        VMPQVariableGeoDTO,
        XParameterDTO>
    {
        string idioma { get; set; }
        VMPQDataPointDTO dPoint { get; set; }
    }
}
