/*
 * Maps a "dataroot" document whose repeated tbl_PA_VAR elements each deserialize into one
 * PAParameterDTO, collected into a single list.
 */
using System;
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot(ElementName = "dataroot")]
    public class PAParametersDTO : ParametersDTO<PAParameterDTO>
    {
        /// <summary>
        /// ParametersXML and the ParametersList override both use this one list, so assigning
        /// through either replaces what both return.
        /// </summary>
        private List<PAParameterDTO> _ParametersList;

        
        [XmlElement(ElementName = "tbl_PA_VAR", Type = typeof(PAParameterDTO))]
        public List<PAParameterDTO> ParametersXML
        {
            get { return _ParametersList; }
            set { _ParametersList = value; }
        }

        
        public override List<PAParameterDTO> ParametersList
        {
            get { return _ParametersList; }
            set { _ParametersList = value; }
        }
    }
}
