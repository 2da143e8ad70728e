/*
 * Contract for a diffuser air-throw image service. It takes a write-only Difusor_DTO, a
 * DifusserAirThrowDataDTO, the xxkr and Frame flags and a write-only KeyFamily. It exposes the
 * image as a stream and bytes but, unlike ID601AirThrowService, has no Base64 string.
 */
using BELVOVIA.Calculators.ImgAirThrow.DTOs;
using BELVOVIA.Calculators.SLDTO.DIF;
using System.Drawing;
using System.IO;

namespace BELVOVIA.Calculators.ImgAirThrow.Servicios
{
    public interface IDifusserAirThrowService
    {
        Difusor_DTO DifusserDto { set; }
        DifusserAirThrowDataDTO DifusserAirThrow { get; set; }
        bool xxkr { get; set; }
        bool Frame { get; set; }
        string ImgTitle { set; }
        string KeyFamily { set; }
        MemoryStream MiImageStream { get; }
        byte[] MiImageBytes { get; }
        Size picSize { get; set; }

        void creaBMP();
        string ValidarDatos();
    }
}
