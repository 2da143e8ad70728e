/*
 * Contract for a D601 air-throw image service. It takes D601AirThrow, Frame, a write-only ImgTitle
 * and picSize, declares creaBMP and ValidarDatos, and exposes read-only image results as a stream,
 * a byte array and a Base64 string.
 */
using BELVOVIA.Calculators.ImgAirThrow.DTOs;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;
using System.IO;

namespace BELVOVIA.Calculators.ImgAirThrow.Servicios
{
    public interface ID601AirThrowService
    {
        D601AirThrowDataDTO D601AirThrow { get; set; }
        bool Frame { get; set; }
        string ImgTitle { set; }
        MemoryStream MiImageStream { get; }
        byte[] MiImageBytes { get; }
        string MiImageStringBase64 { get; }
        Size picSize { get; set; }

        void creaBMP();
        string ValidarDatos();
    }
}
