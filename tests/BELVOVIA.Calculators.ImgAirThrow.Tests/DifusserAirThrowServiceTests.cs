/*
 * Checks DifusserAirThrowService's validation and drawing for two families. KWB with an empty DTO
 * gets a validation message and no image, while IKA with its jet and ceiling values gets a
 * drawing.
 */
using System.Drawing;
using BELVOVIA.Calculators.ImgAirThrow.Servicios;
using Xunit;

public class DifusserAirThrowServiceTests
{
    [Fact]
    public void A_family_with_no_air_jet_gives_no_image_and_says_why()
    {
        var service = new DifusserAirThrowService { KeyFamily = "KWB", picSize = new Size(1000, 560) };
        service.DifusserDto = new BELVOVIA.Calculators.SLDTO.DIF.Difusor_DTO();
        Assert.StartsWith("No se han proporcionado valores", service.ValidarDatos());
        service.creaBMP();
        Assert.Null(service.MiImageBytes);
    }

    [Fact]
    public void A_vertical_jet_with_ceiling_outside_DAV_is_drawn()
    {
        var service = new DifusserAirThrowService { KeyFamily = "IKA", picSize = new Size(1000, 560) };
        // ValidarDatos returns an empty string when the data are enough, which is checked before
        // creaBMP fills MiImageBytes.
        service.DifusserDto = new BELVOVIA.Calculators.SLDTO.DIF.Difusor_DTO { TEMPERATURA = "C", TECHO = "SI", YH = 2.5, ATOH = 1.2 };
        Assert.Equal("", service.ValidarDatos());
        service.creaBMP();
        Assert.NotNull(service.MiImageBytes);
    }
}
