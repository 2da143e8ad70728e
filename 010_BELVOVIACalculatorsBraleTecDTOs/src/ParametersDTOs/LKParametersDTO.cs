using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    /// <summary>
    /// Deserializes the LK table. Its rows are elements named tbl_LK_VAR under the "dataroot" root.
    /// </summary>
    [XmlRoot("dataroot")]
    public class LKParametersDTO : ParametersDTO<LKParameterDTO>
    {
        [XmlElement("tbl_LK_VAR", typeof(LKParameterDTO))]
        public List<LKParameterDTO> ParametersXML { get { return _ParametersList; } set { _ParametersList = value; } }
        private List<LKParameterDTO> _ParametersList;

        public override List<LKParameterDTO> ParametersList { get { return _ParametersList; } set { _ParametersList = value; } }
    }

    /// <summary>
    /// One row of the LK geometry table (grille length ST, height SD, frame KL, H1, KH), kept as text.
    /// </summary>
    public class LKParameterDTO : ParameterDTO
    {
        [XmlElement("ST")]
        public string ST { get; set; }

        [XmlElement("SD")]
        public string SD { get; set; }

        [XmlElement("KL")]
        public string KL { get; set; }

        [XmlElement("H1")]
        public string H1 { get; set; }

        [XmlElement("KH")]
        public string KH { get; set; }
    }
}
