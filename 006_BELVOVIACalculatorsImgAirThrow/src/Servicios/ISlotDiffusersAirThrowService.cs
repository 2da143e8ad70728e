/*
 * Same members as IDifusserAirThrowService, except that the data property is SlotDiffusersAirThrow
 * of type SlotDifusserAirThrowDataDTO and there is no KeyFamily setter. Image results remain a
 * read-only stream and byte array.
 */
using BELVOVIA.Calculators.ImgAirThrow.DTOs;
using BELVOVIA.Calculators.SLDTO.DIF;
using System.Drawing;
using System.IO;

namespace BELVOVIA.Calculators.ImgAirThrow.Servicios
{
    public interface ISlotDiffusersAirThrowService
    {
        Difusor_DTO DifusserDto { set; }
        SlotDifusserAirThrowDataDTO SlotDiffusersAirThrow { get; set; }
        bool xxkr { get; set; }
        bool Frame { get; set; }
        string ImgTitle { set; }
        MemoryStream MiImageStream { get; }
        byte[] MiImageBytes { get; }
        Size picSize { get; set; }

        void creaBMP();
        string ValidarDatos();
    }
}
