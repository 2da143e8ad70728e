/*
 * Maps eight grille elements, CX through GL2, to string properties. XmlSerializer writes the
 * inherited TYP first, then these in declaration order. Values stay raw text, so an element
 * missing from the input leaves its property null.
 */
namespace SelteTra.DTOs.ParametersDTOs
{
    public class CNVAGrilleDTO:ParameterDTO
    {
        [System.Xml.Serialization.XmlElement("CX")]
        public string CX { get; set; }
        [System.Xml.Serialization.XmlElement("CL")]
        public string CL { get; set; }
        [System.Xml.Serialization.XmlElement("GX")]
        public string GX { get; set; }
        [System.Xml.Serialization.XmlElement("GL")]
        public string GL { get; set; }
        [System.Xml.Serialization.XmlElement("GX1")]
        public string GX1 { get; set; }
        [System.Xml.Serialization.XmlElement("GL1")]
        public string GL1 { get; set; }
        [System.Xml.Serialization.XmlElement("GX2")]
        public string GX2 { get; set; }
        [System.Xml.Serialization.XmlElement("GL2")]
        public string GL2 { get; set; }
    }
}
