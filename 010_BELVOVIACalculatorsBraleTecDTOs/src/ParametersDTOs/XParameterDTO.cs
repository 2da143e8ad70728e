/*
 * Declares no members of its own and only derives from ParameterDTO.
 */
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    public class XParameterDTO : ParameterDTO
    {
    }
}
