/*
 * XParametersDTO keeps its list in a plain backing field with no default, so ParametersList is
 * null until assigned. XParameterDTO adds nothing beyond the inherited TYP.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace SelteTra.DTOs.ParametersDTOs
{
    public class XParametersDTO:ParametersDTO<XParameterDTO>
    {
        private List<XParameterDTO> _ParametersList;

        /// <summary>
        /// With no attributes, XmlSerializer writes this as a ParametersList element wrapping one
        /// XParameterDTO element per item.
        /// </summary>
        public override List<XParameterDTO> ParametersList
        {
            get
            {
                return _ParametersList;
            }
            set
            {
                _ParametersList = value;
            }
        }
    }

    public class XParameterDTO:ParameterDTO
    {

    }
}
