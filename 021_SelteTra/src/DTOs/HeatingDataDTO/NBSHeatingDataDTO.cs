/*
 * Closes HeatingDataDTO over WaterUnitsDTO and adds no members of its own.
 */
using SelteTra.DTOs.UnitsDTOs;
using System;
using System.Xml.Serialization;

namespace SelteTra.DTOs.HeatingDataDTO
{
    [Serializable]
    public class NBSHeatingDataDTO:HeatingDataDTO<WaterUnitsDTO>
    {
    }
}
