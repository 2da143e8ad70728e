/*
 * Maps a "dataroot" document whose repeated tbl_WGA_VAR elements each deserialize into one
 * WGAParameterDTO, collected into a single list.
 */
using System;
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot(ElementName = "dataroot")]
    public class WGAParametersDTO : ParametersDTO<WGAParameterDTO>
    {
        /// <summary>
        /// ParametersXML and the ParametersList override both use this one list, so assigning
        /// through either replaces what both return.
        /// </summary>
        private List<WGAParameterDTO> _ParametersList;

        
        [XmlElement(ElementName = "tbl_WGA_VAR", Type = typeof(WGAParameterDTO))]
        public List<WGAParameterDTO> ParametersXML
        {
            get { return _ParametersList; }
            set { _ParametersList = value; }
        }

        
        public override List<WGAParameterDTO> ParametersList
        {
            get { return _ParametersList; }
            set { _ParametersList = value; }
        }
    }
}
