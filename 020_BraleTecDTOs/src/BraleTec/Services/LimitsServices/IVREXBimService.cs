/*
 * Defines the VREX service contract: it closes IBimService over the VREX limit, calculation,
 * data-array and geo-variable DTOs, AirUnitsDTO, and XParameterDTO as the parameter type, and adds
 * two read-write members.
 */
using BraleTec.DTOs.CalculationsDTOs;
using BraleTec.DTOs.DataArraysDTOs;
using BraleTec.DTOs.DataPointsDTOs;
using BraleTec.DTOs.LimitsDTOs;
using BraleTec.DTOs.ParametersDTOs;
using BraleTec.DTOs.UnitsDTOs;
using BraleTec.DTOs.VariablesGeoDTOs;

namespace BraleTec.Services.LimitsServices
{
    public interface IVREXBimService : IBimService<
    VREXLimitDTO,
    VREXCalculationDTO,
    AirUnitsDTO,
    VREXDataArrayDTO,
    VREXVariableGeoDTO,
    XParameterDTO
        >
    {
        string idioma { get; set; }
        /// <summary>
        /// Same shape as the VRAR contract, but typed to VREXDataPointDTO.
        /// </summary>
        VREXDataPointDTO dPoint { get; set; }
    }
}
