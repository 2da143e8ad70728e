/*
 * Maps a "dataroot" document whose repeated tbl_SVAFS_VAR elements each deserialize into one
 * SVAFSParameterDTO, collected into a single list.
 */
using System;
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot(ElementName = "dataroot")]
    public class SVAFSParametersDTO : ParametersDTO<SVAFSParameterDTO>
    {
        /// <summary>
        /// ParametersXML and the ParametersList override both use this one list, so assigning
        /// through either replaces what both return.
        /// </summary>
        private List<SVAFSParameterDTO> _ParametersList;

        
        [XmlElement(ElementName = "tbl_SVAFS_VAR", Type = typeof(SVAFSParameterDTO))]
        public List<SVAFSParameterDTO> ParametersXML
        {
            get { return _ParametersList; }
            set { _ParametersList = value; }
        }

        
        public override List<SVAFSParameterDTO> ParametersList
        {
            get { return _ParametersList; }
            set { _ParametersList = value; }
        }
    }
}
