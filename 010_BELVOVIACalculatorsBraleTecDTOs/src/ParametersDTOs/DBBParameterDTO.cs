/*
 * Deserializes a dataroot document whose tbl_DBB_VAR children become DBBParameterDTO items holding
 * ten string values, and serializes them back in the same shape. Both list properties read and
 * write one private field, so the container holds a single list whichever name the caller uses.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot("dataroot")]
    public class DBBParametersDTO:ParametersDTO<DBBParameterDTO>
    {
        /// <summary>
        /// Stays null on a newly constructed container until a setter or the serializer assigns a
        /// list.
        /// </summary>
        private List<DBBParameterDTO> _ParametersList;
        [XmlElement("tbl_DBB_VAR", typeof(DBBParameterDTO))]
        public List<DBBParameterDTO> ParametersXML
        {
            get=> _ParametersList;
            set => _ParametersList = value;
        }
        public override List<DBBParameterDTO> ParametersList
        {
            get => _ParametersList;
            set => _ParametersList = value;
        }
    }
    public class DBBParameterDTO : ParameterDTO
    {
        [XmlElement("L")]
        public string L { get; set; }

        [XmlElement("H")]
        public string H { get; set; }

        [XmlElement("H1")]
        public string H1 { get; set; }

        [XmlElement("H2")]
        public string H2 { get; set; }

        [XmlElement("SD")]
        public string SD { get; set; }

        [XmlElement("S")]
        public string S { get; set; }

        [XmlElement("KL")]
        public string KL { get; set; }

        [XmlElement("KH")]
        public string KH { get; set; }

        [XmlElement("NQ")]
        public string NQ { get; set; }

        [XmlElement("NL")]
        public string NL { get; set; }
    }
}
