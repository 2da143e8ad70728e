using BELVOVIA.Reports.Win;
using System.Drawing;

namespace BELVOVIA.Reports.Products.VR.Win
{
    /// <summary>
    /// This declares the same extra VR members as IReportManagerVr on the desktop base.
    /// SetCodigoCompuesto parts default to an empty string, and VZU and VK are read-only here as
    /// well. Keep both VR contracts identical so that web and desktop data sheets receive the same
    /// composite code and options.
    /// </summary>
    public interface IReportManagerWinVr : IReportManagerWin
    {
        /// <summary>
        /// Create a report and return it
        /// </summary>
        /// <returns></returns>
        ReportManagerWinVr CreateReport();

        /// <summary>
        /// Es necesario definir varios elementos de codigo compuesto. Este método los captura
        /// </summary>
        /// <param name="modelo">Código </param>
        /// <param name="forma"></param>
        /// <param name="construccion"></param>
        /// <param name="mifam"></param>
        void SetCodigoCompuesto(string modelo = "", string forma = "", string construccion = "", string mifam = "");

        /// <summary>
        /// Para diferenciar el informe de VR entre VZ y VK
        /// </summary>
        string VZU { get; }
        /// <summary>
        /// Para diferenciar el informe de VR entre VZ y VK
        /// </summary>
        string VK { get; }
        /// <summary>
        /// Para poner el codigo completo siempre debajo de la imagen
        /// </summary>
        string CodigoCompuesto { get; set; }

        /// <summary>
        /// Para ocultar o no el EIK que se define a pie de pagina
        /// </summary>
        bool OcultarEIK { get; set; }

        /// <summary>
        /// Color para el indicador del ejemplo TP Min
        /// </summary>
        string TPMinColor { get; set; }

        /// <summary>
        /// Color para el indicador del ejemplo TP Max
        /// </summary>
        string TPMaxColor { get; set; }
    }
}
