/*
 * Stores XParameterDTO rows only through the ParametersList override. Unlike the other containers,
 * it declares no XmlRoot and no element mapping.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    public class XParametersDTO:ParametersDTO<XParameterDTO>
    {
        private List<XParameterDTO> _ParametersList;
        
        public override List<XParameterDTO> ParametersList
        {
            get { return _ParametersList; }
            set { _ParametersList = value; }
        }
    }
}
