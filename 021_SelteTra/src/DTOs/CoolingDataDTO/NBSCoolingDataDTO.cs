/*
 * NBS cooling data, fixing the units type to WaterUnitsDTO and adding no members.
 */
using SelteTra.DTOs.UnitsDTOs;
using System;

namespace SelteTra.DTOs.CoolingDataDTO
{
    [Serializable]
    public class NBSCoolingDataDTO : CoolingDataDTO<WaterUnitsDTO>
    {

    }
}
