/*
 * Exercises the room cooling load calculator: set dimensions, occupancy, lighting and wall inputs,
 * call calcula, then read each load component and the total. A second test compares a default room
 * with unconditioned floors above and below against the same room with them conditioned. A last
 * check reads localized result texts from clsDatos.
 */
using eCargaCalc.calculos;
using eCargaCalc.datos;
using Xunit;

namespace eCargaCalc.Tests
{
    /// <summary>The room cooling load as frmCarga computes it: inputs, calcula, results.</summary>
    public class CargaCalcTests
    {
        [Fact]
        public void Calcula_la_carga_de_una_sala_con_ventana_al_oeste()
        {
            var c = new clsCargaCalc();
            c.resetea();
            c.Largo = 6; c.Ancho = 4; c.Alto = 3; c.Zona = 2; c.CentroCiudad = false; c.TempInterior = 26;
            c.Personas = 3; c.Actividad = 1; c.LucesPotencia = 72; c.LucesUso = 4;
            c.Paredes[0] = new clsCargaCalc.Pared { Orientacion = "West", VentanaB = 2, VentanaH = 1.5, VentanaUnidades = 2 };
            c.calcula();

            // People 3 × 150 W and lighting 4 lights × 72 W.
            Assert.Equal(450, c.PersonasCarga);
            Assert.Equal(288, c.Iluminacion);
            // West wall: 18 m² minus 6 m² of glass, U 0.5, ΔTeq 11 K → 66 W.
            Assert.Equal(66, c.ParedesExteriores);
            // Glass: 6 m² × (2.8 × 5 K) + 6 × 0.9 × 540 × 0.7 → 84 + 2041.
            Assert.Equal(2125, c.Ventanas);
            // The total must equal the interior plus exterior groups exactly, with no extra term.
            Assert.Equal(c.CargasInteriores + c.CargasExteriores, c.Total);
            // With a single west window, the peak hour is expected at "16:00".
            Assert.Equal("16:00", c.Momento);
        }

        [Fact]
        public void Los_vecinos_no_climatizados_suman_techo_suelo_y_paredes_interiores()
        {
            var c = new clsCargaCalc();
            c.calcula();
            // This baseline uses the default neighbour settings, before both are set to
            // unconditioned.
            double cerrado = c.Total;
            c.SuperiorClimatizado = false; c.InferiorClimatizado = false;
            c.calcula();
            Assert.True(c.TechoSuelo > 0);
            Assert.True(c.Total > cerrado);
            Assert.True(c.ParedesInteriores > 0);
            // Once the side neighbours are conditioned, interior walls must add nothing.
            c.LateralesClimatizado = true;
            c.calcula();
            Assert.Equal(0, c.ParedesInteriores);
        }

        [Fact]
        public void Los_textos_se_leen_por_idioma()
        {
            var t = new clsDatos().getTextosKS("ES", "KS");
            // DataTable.Select filters the rows by Id, and Contains passes if any matching row has
            // the Spanish text.
            Assert.Contains(t.Select("Id = 'TOTAL'"), r => (string)r["Texto"] == "Carga total de refrigeración");
        }
    }
}
