/*
 * Sets the units type of HeatingDataDTO to WaterUnitsDTO, with no own members.
 */
using SelteTra.DTOs.UnitsDTOs;

namespace SelteTra.DTOs.HeatingDataDTO
{
    [System.Serializable]
    public class CNVHeatingDataDTO : HeatingDataDTO<WaterUnitsDTO>
    {
       
    }
}
