/*
 * Draws the D601 air-throw picture from a data DTO and checks four things: its size, that it has
 * dark marks, that redrawing at a new size keeps nothing of the earlier picture, and that missing
 * data gives no image at all.
 */
using System.Drawing;
using System.IO;
using BELVOVIA.Calculators.ImgAirThrow.DTOs;
using BELVOVIA.Calculators.ImgAirThrow.Servicios;
using Xunit;

public class D601AirThrowServiceTests
{
    /// <summary>
    /// Samples every second pixel in each direction and counts those with brightness under 0.5; a
    /// 600 x 500 image gives 300 x 250 = 75,000 samples.
    /// </summary>
    static int DarkPixels(byte[] png)
    {
        using (var bmp = new Bitmap(new MemoryStream(png)))
        {
            int n = 0;
            for (int x = 0; x < bmp.Width; x += 2)
                for (int y = 0; y < bmp.Height; y += 2)
                    if (bmp.GetPixel(x, y).GetBrightness() < 0.5f) n++;
            return n;
        }
    }

    [Fact]
    public void creaBMP_draws_the_throw_labels_on_the_background()
    {
        var service = new D601AirThrowService
        {
            picSize = new Size(600, 500),
            D601AirThrow = new D601AirThrowDataDTO { x = 2.5, y = 1.2, VmaxTE = 0.35, LSU = 3, VmaxSU = 0.2 }
        };
        service.creaBMP();

        using (var bmp = new Bitmap(new MemoryStream(service.MiImageBytes)))
            Assert.Equal(new Size(600, 500), bmp.Size);
        Assert.True(DarkPixels(service.MiImageBytes) > 0);

        // A smaller second picture from the same service holds no bytes of the first.
        service.picSize = new Size(300, 250);
        service.creaBMP();
        // A new service with the same size and data is the reference: equal bytes show that the
        // reused service's second picture depends only on its current settings.
        var fresh = new D601AirThrowService { picSize = service.picSize, D601AirThrow = service.D601AirThrow };
        fresh.creaBMP();
        Assert.Equal(fresh.MiImageBytes, service.MiImageBytes);
    }

    [Fact]
    public void creaBMP_without_data_gives_no_image()
    {
        var service = new D601AirThrowService { picSize = new Size(600, 500) };
        Assert.StartsWith("No se han proporcionado valores", service.ValidarDatos());
        service.creaBMP();
        Assert.Null(service.MiImageBytes);
    }
}
