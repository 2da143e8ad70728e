/*
 * Binds HeatingDataDTO's units to WaterUnitsDTO and adds no further elements.
 */
using SelteTra.DTOs.UnitsDTOs;
using System.Xml.Serialization;

namespace SelteTra.DTOs.HeatingDataDTO
{
    [System.Serializable]
    public class CSLHeatingDataDTO : HeatingDataDTO<WaterUnitsDTO>
    {
    }
}
