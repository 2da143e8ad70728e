namespace SelteTra.DTOs.ParametersDTOs
{
    using System.Xml.Serialization;

    /// <summary>
    /// Representa la propiedad "Parámetro NBS100" de la familia (DR_BIM_RAD_F_NoBaja temp_1.0).
    /// </summary>
    public class NBS100ParameterDTO : ParameterDTO
    {
        /// <summary>
        /// Longitud de la brida (LB)
        /// </summary>
        [XmlElement("LB")]
        public string LB { get; set; }

        /// <summary>
        /// Nervios verticales (NV)
        /// </summary>
        [XmlElement("NV")]
        public string NV { get; set; }

        /// <summary>
        /// Separador brida (EB)
        /// </summary>
        [XmlElement("EB")]
        public string EB { get; set; }

        /// <summary>
        /// Longitud de la brida superior (LHK)
        /// </summary>
        [XmlElement("LHK")]
        public string LHK { get; set; }

        /// <summary>
        /// Ubicación bridas del frente (DB)
        /// </summary>
        [XmlElement("DB")]
        public string DB { get; set; }

        /// <summary>
        /// Calidad del asfalto (CBA)
        /// </summary>
        [XmlElement("CBA")]
        public string CBA { get; set; }

        /// <summary>
        /// Longitud del asfalto (CBB)
        /// </summary>
        [XmlElement("CBB")]
        public string CBB { get; set; }

        /// <summary>
        /// Altura del asfalto (CBC)
        /// </summary>
        [XmlElement("CBC")]
        public string CBC { get; set; }

        /// <summary>
        /// Volumen del radiador (PV)
        /// </summary>
        [XmlElement("PV")]
        public string PV { get; set; }

        /// <summary>
        /// Grosor de las placas laterales en punta (EFX)
        /// </summary>
        [XmlElement("EFX")]
        public string EFX { get; set; }

        /// <summary>
        /// Profundidad de las placas laterales(EFZ)
        /// </summary>
        [XmlElement("EFZ")]
        public string EFZ { get; set; }

        /// <summary>
        /// Número de placas (NFX)
        /// </summary>
        [XmlElement("NFX")]
        public string NFX { get; set; }

        /// <summary>
        /// Anchura de petaca (FX)
        /// </summary>
        [XmlElement("FX")]
        public string FX { get; set; }

        /// <summary>
        /// Margen de petaca (MFX)
        /// </summary>
        [XmlElement("MFX")]
        public string MFX { get; set; }

        /// <summary>
        /// Margen del extremo de petaca (MFE)
        /// </summary>
        [XmlElement("MFE")]
        public string MFE { get; set; }

        /// <summary>
        /// Márgen total del radiador (CTH)
        /// </summary>
        [XmlElement("CTH")]
        public string CTH { get; set; }

        /// <summary>
        /// Profundidad de petaca (FZ)
        /// </summary>
        [XmlElement("FZ")]
        public string FZ { get; set; }

        /// <summary>
        /// Número de tubos de la petaca de la parte frontal (NFZ)
        /// </summary>
        [XmlElement("NFZ")]
        public string NFZ { get; set; }

        /// <summary>
        /// Margen de petaca frente (MFZ)
        /// </summary>
        [XmlElement("MFZ")]
        public string MFZ { get; set; }

        /// <summary>
        /// Separación desde el extremo del radiador hasta petaca (MFEZ)
        /// </summary>
        [XmlElement("MFEZ")]
        public string MFEZ { get; set; }
        /// <summary>
        /// CTV has no description; only its element name ties it to the stored XML.
        /// </summary>
        [XmlElement("CTV")]
        public string CTV { get; set; }

        /// <summary>
        /// Separación minima entre materiales q tienen distinto material (LY)
        /// </summary>
        [XmlElement("LY")]
        public string LY { get; set; }
        /// <summary>
        /// LM, PCE and PCH have no description and are kept under their XML element names.
        /// </summary>
        [XmlElement("LM")]
        public string LM { get; set; }
        [XmlElement("PCE")]
        public string PCE { get; set; }
        [XmlElement("PCH")]
        public string PCH { get; set; }

        /// <summary>
        /// Calidad del recorte del radiador (RCH)
        /// </summary>
        [XmlElement("RCH")]
        public string RCH { get; set; }

        /// <summary>
        /// Movimiento del recuadro (MBR)
        /// </summary>
        [XmlElement("MBR")]
        public string MBR { get; set; }

        /// <summary>
        /// Movimiento de la pletina (MBI)
        /// </summary>
        [XmlElement("MBI")]
        public string MBI { get; set; }

        /// <summary>
        /// XmlSerializer requires this public parameterless constructor to create the object before
        /// it fills the properties. Every property in this class is a string, including the counts
        /// NV, NFX and NFZ and the volume PV. So a count is not checked as a whole number, and a
        /// missing element leaves its property null rather than zero. Any numeric meaning is
        /// applied only where the values are used. The element names given in XmlElement must keep
        /// matching the stored files, so changing a property name is safe but changing an element
        /// name breaks existing files.
        /// </summary>
        public NBS100ParameterDTO() : base()
        {
        }
    }
}
