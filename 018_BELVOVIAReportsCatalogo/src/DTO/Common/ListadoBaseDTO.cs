namespace BELVOVIA.Reports.Catalogo.DTO.Common
{
    /// <summary>
    /// Items para la lista resultados
    /// </summary>
    public class ListadoBaseDTO
    {
        /// <summary>
        /// Constructor de la clase
        /// </summary>
        public ListadoBaseDTO() { }

        #region Propiedades
        /// <summary>
        /// Column i of a store list fills FieldNN (i + 1, two digits) as text; the report headers
        /// come from the tFieldNN parameters.
        /// </summary>
        public string Field01 { get; set; }
        public string Field02 { get; set; }
        public string Field03 { get; set; }
        public string Field04 { get; set; }
        public string Field05 { get; set; }
        public string Field06 { get; set; }
        public string Field07 { get; set; }
        public string Field08 { get; set; }
        public string Field09 { get; set; }
        public string Field10 { get; set; }
        public string Field11 { get; set; }
        public string Field12 { get; set; }
        public string Field13 { get; set; }
        public string Field14 { get; set; }
        public string Field15 { get; set; }
        public string Field16 { get; set; }
        public string Field17 { get; set; }
        public string Field18 { get; set; }
        public string Field19 { get; set; }
        public string Field20 { get; set; }
        public string Field21 { get; set; }
        public string Field22 { get; set; }
        public string Field23 { get; set; }
        public string Field24 { get; set; }
        public string Field25 { get; set; }
        public string Field26 { get; set; }
        public string Field27 { get; set; }
        public string Field28 { get; set; }
        public string Field29 { get; set; }
        public string Field30 { get; set; }
        #endregion
    }
}
