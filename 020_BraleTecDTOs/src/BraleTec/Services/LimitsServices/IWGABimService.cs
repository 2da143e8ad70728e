/*
 * Defines the WGA service contract: it closes IBimService over the WGA limit, calculation,
 * data-array, geo-variable and parameter DTOs and AirUnitsDTO, and adds two read-write members.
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
    public interface IWGABimService : IBimService<
    WGALimitDTO,
    WGACalculationDTO,
    AirUnitsDTO,
    WGADataArrayDTO,
    WGAVariableGeoDTO,
    WGAParameterDTO
        >
    {
        string idioma { get; set; }
        /// <summary>
        /// Typed to WGADataPointDTO, matching the WGA DTOs in the base interface.
        /// </summary>
        WGADataPointDTO dPoint { get; set; }
    }
}
