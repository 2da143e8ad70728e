/*
 * Maps a "dataroot" document whose repeated tbl_SVAFF_VAR elements each deserialize into one
 * SVAFFParameterDTO, collected into a single list.
 */
using System;
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot(ElementName = "dataroot")]
    public class SVAFFParametersDTO : ParametersDTO<SVAFFParameterDTO>
    {
        /// <summary>
        /// ParametersXML and the ParametersList override both use this one list, so assigning
        /// through either replaces what both return.
        /// </summary>
        private List<SVAFFParameterDTO> _ParametersList;

        
        [XmlElement(ElementName = "tbl_SVAFF_VAR", Type = typeof(SVAFFParameterDTO))]
        public List<SVAFFParameterDTO> ParametersXML
        {
            get { return _ParametersList; }
            set { _ParametersList = value; }
        }

        
        public override List<SVAFFParameterDTO> ParametersList
        {
            get { return _ParametersList; }
            set { _ParametersList = value; }
        }
    }
}
