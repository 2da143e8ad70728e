/*
 * Defines the VRAR service contract: it closes IBimService over the VRAR limit, calculation,
 * data-array, geo-variable and parameter DTOs and the shared AirUnitsDTO, and adds two read-write
 * members.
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
    public interface IVRARBimService : IBimService<
    VRARLimitDTO,
    VRARCalculationDTO,
    AirUnitsDTO,
    VRARDataArrayDTO,
    VRARVariableGeoDTO,
    VRARParameterDTO
        >
    {
        string idioma { get; set; }
        /// <summary>
        /// Typed to VRARDataPointDTO, so each family's contract carries its own data-point type.
        /// </summary>
        VRARDataPointDTO dPoint { get; set; }
    }
}
