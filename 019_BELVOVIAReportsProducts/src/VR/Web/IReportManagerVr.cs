using BELVOVIA.Reports.Web;
using System.Drawing;

namespace BELVOVIA.Reports.Products.VR.Web
{
    /// <summary>
    /// Unlike the other families, the VR contract adds composite-code, footer and marker-colour
    /// members on top of CreateReport. IReportManagerWinVr declares the same members, so any change
    /// here must be mirrored there. Every SetCodigoCompuesto argument defaults to an empty string,
    /// so callers may pass only some parts. VZU and VK are read-only and are only exposed, not set,
    /// through this contract.
    /// </summary>
    public interface IReportManagerVr : IReportManager
    {
        /// <summary>
        /// Create a report and return it
        /// </summary>
        /// <returns></returns>
        ReportManagerVr CreateReport();

        /// <summary>
        /// Es necesario definir varios elementos de codigo compuesto. Este método los captura
        /// </summary>
        /// <param name="modelo">Código </param>
        /// <param name="forma"></param>
        /// <param name="construccion"></param>
        /// <param name="mifam"></param>
        void SetCodigoCompuesto(string modelo = "", string forma = "", string construccion = "",  string mifam = "");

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
