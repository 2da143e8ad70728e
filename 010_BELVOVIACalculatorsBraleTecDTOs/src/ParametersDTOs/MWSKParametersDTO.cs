/*
 * Maps a "dataroot" document whose repeated tbl_MWSK_VAR elements each deserialize into one
 * MWSKParameterDTO, collected into a single list.
 */
using System;
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot(ElementName = "dataroot")]
    public class MWSKParametersDTO : ParametersDTO<MWSKParameterDTO>
    {
        /// <summary>
        /// ParametersXML and the ParametersList override both use this one list, so assigning
        /// through either replaces what both return.
        /// </summary>
        private List<MWSKParameterDTO> _ParametersList;

        
        [XmlElement(ElementName = "tbl_MWSK_VAR", Type = typeof(MWSKParameterDTO))]
        public List<MWSKParameterDTO> ParametersXML
        {
            get { return _ParametersList; }
            set { _ParametersList = value; }
        }

        
        public override List<MWSKParameterDTO> ParametersList
        {
            get { return _ParametersList; }
            set { _ParametersList = value; }
        }
    }
}
