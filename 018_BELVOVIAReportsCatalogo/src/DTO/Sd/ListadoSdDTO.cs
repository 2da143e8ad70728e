/*
 * Holds one row of a results list entirely as text. It extends ListadoBaseDTO with an Origen value
 * and five groups of string properties, ri, at, rc1, rc2 and res, and each group has numbered
 * members from F63 to F8000. Unnumbered members such as pori, dbari, DbaInter, DbaStr and dbares
 * sit between or after the groups. No logic lives here, so whatever fills the rows decides each
 * string's format.
 */
using BELVOVIA.Reports.Catalogo.DTO.Common;

namespace BELVOVIA.Reports.Catalogo.DTO.Sd
{
    /// <summary>
    /// Items para la lista resultados
    /// </summary>
    public class ListadoSdDTO : ListadoBaseDTO
    {
        #region Propiedades
        public string Origen { get; set; }
        public string F63ri { get; set; }
        public string F125ri { get; set; }
        public string F250ri { get; set; }
        public string F500ri { get; set; }
        public string F1000ri { get; set; }
        public string F2000ri { get; set; }
        public string F4000ri { get; set; }
        public string F8000ri { get; set; }
        /// <summary>
        /// pori and dbari follow the ri group and are not part of its numbered set.
        /// </summary>
        public string pori { get; set; }
        public string dbari { get; set; }
        /// <summary>
        /// The at group has only its eight numbered members, with no unnumbered member after it.
        /// </summary>
        public string F63at { get; set; }
        public string F125at { get; set; }
        public string F250at { get; set; }
        public string F500at { get; set; }
        public string F1000at { get; set; }
        public string F2000at { get; set; }
        public string F4000at { get; set; }
        public string F8000at { get; set; }
        public string F63rc1 { get; set; }
        public string F125rc1 { get; set; }
        public string F250rc1 { get; set; }
        public string F500rc1 { get; set; }
        public string F1000rc1 { get; set; }
        public string F2000rc1 { get; set; }
        public string F4000rc1 { get; set; }
        public string F8000rc1 { get; set; }
        public string DbaInter { get; set; }
        public string F63rc2 { get; set; }
        public string F125rc2 { get; set; }
        public string F250rc2 { get; set; }
        public string F500rc2 { get; set; }
        public string F1000rc2 { get; set; }
        public string F2000rc2 { get; set; }
        public string F4000rc2 { get; set; }
        public string F8000rc2 { get; set; }
        public string DbaStr { get; set; }
        public string F63res { get; set; }
        public string F125res { get; set; }
        public string F250res { get; set; }
        public string F500res { get; set; }
        public string F1000res { get; set; }
        public string F2000res { get; set; }
        public string F4000res { get; set; }
        public string F8000res { get; set; }
        /// <summary>
        /// dbares follows the res group and is the last property of the row.
        /// </summary>
        public string dbares { get; set; }
        #endregion
    }
}
