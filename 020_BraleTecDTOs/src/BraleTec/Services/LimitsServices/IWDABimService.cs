/*
 * Defines the WDA service contract: it closes IBimService over the WDA limit, calculation,
 * data-array and parameter DTOs, AirUnitsDTO, and the plain VariableGeoDTO as the geo-variable
 * type, and adds two read-write members.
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
    public interface IWDABimService : IBimService<
    WDALimitDTO,
    WDACalculationDTO,
    AirUnitsDTO,
    WDADataArrayDTO,
    VariableGeoDTO,
    WDAParameterDTO
        >
    {
        string idioma { get; set; }
        /// <summary>
        /// Typed to WDADataPointDTO; implementers must expose both a getter and a setter.
        /// </summary>
        WDADataPointDTO dPoint { get; set; }
    }
}
