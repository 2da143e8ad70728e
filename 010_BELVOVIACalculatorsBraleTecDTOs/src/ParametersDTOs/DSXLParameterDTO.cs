/*
 * Maps a dataroot document of tbl_DSXL_VAR elements onto DSXLParameterDTO records with eight
 * string values. ParametersXML holds the element mapping and ParametersList overrides the base
 * property over the same field, so items loaded by the serializer are immediately visible to
 * generic code.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot("dataroot")]
    public class DSXLParametersDTO: ParametersDTO<DSXLParameterDTO>
    {
        private List<DSXLParameterDTO> _ParametersList;
        [XmlElement("tbl_DSXL_VAR", typeof(DSXLParameterDTO))]
        public List<DSXLParameterDTO> ParametersXML
        {
            get=> _ParametersList;
            set => _ParametersList = value;
        }
        public override List<DSXLParameterDTO> ParametersList
        {
            get => _ParametersList;
            set => _ParametersList = value;
        }
    }
    public class DSXLParameterDTO : ParameterDTO
    {
        [XmlElement("S")]
        public string S { get; set; }

        [XmlElement("L")]
        public string L { get; set; }

        [XmlElement("KH")]
        public string KH { get; set; }

        [XmlElement("KB")]
        public string KB { get; set; }

        [XmlElement("KHV")]
        public string KHV { get; set; }

        [XmlElement("SD")]
        public string SD { get; set; }

        [XmlElement("KL")]
        public string KL { get; set; }

        /// <summary>
        /// XML names are case-sensitive, so the upper-case element A is distinct from the lowercase
        /// a used by the AUDIX and DHV records.
        /// </summary>
        [XmlElement("A")]
        public string A { get; set; }
    }
}
