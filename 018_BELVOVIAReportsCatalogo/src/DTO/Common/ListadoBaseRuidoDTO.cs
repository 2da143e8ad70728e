/*
 * Holds one row of a results list as plain text. It extends ListadoBaseDTO with two parallel sets
 * of string properties, str and ab, and each set has eight numbered F members and one LWA member.
 * ListadoCompDTO and ListadoRegDTO inherit all of them unchanged.
 */
namespace BELVOVIA.Reports.Catalogo.DTO.Common
{
    /// <summary>
    /// Items para la lista resultados
    /// </summary>
    public class ListadoBaseRuidoDTO : ListadoBaseDTO
    {
        /// <summary>
        /// Constructor de la clase
        /// </summary>
        public ListadoBaseRuidoDTO() { }

        #region Propiedades
        /// <summary>
        /// Every value is a string, and nothing here parses or checks it.
        /// </summary>
        public string F63str { get; set; }
        public string F125str { get; set; }
        public string F250str { get; set; }
        public string F500str { get; set; }
        public string F1000str { get; set; }
        public string F2000str { get; set; }
        public string F4000str { get; set; }
        public string F8000str { get; set; }
        public string LWAstr { get; set; }
        /// <summary>
        /// The ab set repeats the str set's nine names in the same order.
        /// </summary>
        public string F63ab { get; set; }
        public string F125ab { get; set; }
        public string F250ab { get; set; }
        public string F500ab { get; set; }
        public string F1000ab { get; set; }
        public string F2000ab { get; set; }
        public string F4000ab { get; set; }
        public string F8000ab { get; set; }
        public string LWAab { get; set; }
        #endregion
    }
}
