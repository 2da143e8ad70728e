/*
 * Maps a "dataroot" document whose repeated tbl_KGRR_VAR elements each deserialize into one
 * KGRRParameterDTO, collected into a single list.
 */
using System;
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot(ElementName = "dataroot")]
    public class KGRRParametersDTO : ParametersDTO<KGRRParameterDTO>
    {
        /// <summary>
        /// ParametersXML and the ParametersList override both use this one list, so assigning
        /// through either replaces what both return.
        /// </summary>
        private List<KGRRParameterDTO> _ParametersList;

        
        [XmlElement(ElementName = "tbl_KGRR_VAR", Type = typeof(KGRRParameterDTO))]
        public List<KGRRParameterDTO> ParametersXML
        {
            get { return _ParametersList; }
            set { _ParametersList = value; }
        }

        
        public override List<KGRRParameterDTO> ParametersList
        {
            get { return _ParametersList; }
            set { _ParametersList = value; }
        }
    }
}
