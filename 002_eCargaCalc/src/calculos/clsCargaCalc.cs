#region

using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using eCargaCalc.datos;

#endregion

namespace eCargaCalc.calculos
{
    /// <summary>
    /// Short-form cooling load of one room (VDI 2078 short method): external loads through walls
    /// (equivalent temperature differences), windows (transmission plus solar gain with storage
    /// and shading factors) and roof/floor, internal loads from people, lighting, other equipment
    /// and interior walls towards unconditioned rooms. Every table comes from clsDatos. Loads are
    /// in W. Set the inputs, call calcula and read the results; resetea puts the inputs back to
    /// their defaults.
    /// </summary>
    public class clsCargaCalc
    {
        /// <summary>One wall of the room: its orientation (one of getHabitacionOrienta, "Innenwand"
        /// for an interior wall), the interior wall type and its window (width and height in m,
        /// number of windows and window type).</summary>
        public class Pared
        {
            public string Orientacion = "Nord";
            public int Innen;
            public double VentanaB;
            public double VentanaH;
            public int VentanaUnidades;
            public int VentanaAisla;
        }

        protected clsDatos xDatos = new clsDatos();

        // Lists that fill the form's combos
        public DataTable Zonas { get; }
        public string[] Tipos { get; }
        public DataTable Techos { get; }
        public DataTable Suelos { get; }
        public DataTable Muros { get; }
        public DataTable Acristalado { get; }
        public string[] Orientaciones { get; }
        public DataTable Aislamientos { get; }
        public DataTable Innen { get; }

        private readonly DataTable areaTemp, difParedes, difTechos, personasCalor, si, imax, idiffmax, sa;

        // Inputs
        public double Largo, Ancho, Alto;
        public int Zona;
        /// <summary>Building type: index into Tipos (0 very light ... 3 heavy).</summary>
        public int Tipo;
        public bool CentroCiudad;
        public double TempInterior;
        public int Personas;
        /// <summary>Activity of the people: 0 low, 1 medium, 2 high.</summary>
        public int Actividad;
        /// <summary>Lighting: connected load of one light in W and the number of lights.</summary>
        public double LucesPotencia, LucesUso;
        /// <summary>Other internal loads (equipment) in W.</summary>
        public double CargaInternaAdicional;
        /// <summary>Conditioned neighbours: above, below and beside the room.</summary>
        public bool SuperiorClimatizado, InferiorClimatizado, LateralesClimatizado;
        public int MuroExterior, TechoExterior, SueloExterior, Cristal;
        public Pared[] Paredes = new Pared[4];
        /// <summary>Roof windows (horizontal).</summary>
        public double TechoVentanaB, TechoVentanaH;
        public int TechoVentanaUnidades, TechoVentanaAisla;

        // Results
        public double ParedesExteriores { get; private set; }
        public double ParedesInteriores { get; private set; }
        public double TechoSuelo { get; private set; }
        public double Ventanas { get; private set; }
        public double PersonasCarga { get; private set; }
        public double Iluminacion { get; private set; }
        public double CargasInteriores { get; private set; }
        public double CargasExteriores { get; private set; }
        public double Total { get; private set; }
        /// <summary>Hour of the day when the largest solar gain peaks ("hh:00").</summary>
        public string Momento { get; private set; }

        public clsCargaCalc()
        {
            Zonas = xDatos.getZonas();
            Tipos = xDatos.getHabitacionTipo();
            var ts = xDatos.getSueloTechoTipo();
            Techos = Filtra(ts, "TIPO = 'T'");
            Suelos = Filtra(ts, "TIPO = 'S'");
            Muros = xDatos.getMuros();
            Acristalado = xDatos.getAcristalado();
            Orientaciones = xDatos.getHabitacionOrienta();
            Aislamientos = xDatos.getVentanaAisla();
            Innen = xDatos.getParedTipo();
            areaTemp = xDatos.getAreaTemp();
            difParedes = xDatos.getDif_EQ_Paredes();
            difTechos = xDatos.getDif_EQ_Techos();
            personasCalor = xDatos.getPersonasCalor();
            si = xDatos.getSI();
            imax = xDatos.getImax();
            idiffmax = xDatos.getIdiffmax();
            sa = xDatos.getSA();
            resetea();
        }

        private static DataTable Filtra(DataTable t, string filtro)
        {
            var r = t.Clone();
            foreach (var f in t.Select(filtro)) r.ImportRow(f);
            return r;
        }

        private static double Valor(DataTable t, string filtro, string columna)
        {
            var r = t.Select(filtro);
            if (r.Length == 0) throw new ArgumentException(t.TableName + ": " + filtro);
            return Convert.ToDouble(r[0][columna]);
        }

        private static string Texto(string s) => (s ?? "").Replace("'", "''");

        /// <summary>Default inputs: a 5 × 4 × 3 m medium room at 26 °C, two people, one window
        /// to the south, the other walls interior.</summary>
        public void resetea()
        {
            Largo = 5; Ancho = 4; Alto = 3;
            Zona = Convert.ToInt32(Zonas.Rows[0]["ZONA"]);
            Tipo = 2; CentroCiudad = true; TempInterior = 26;
            Personas = 2; Actividad = 0; LucesPotencia = 60; LucesUso = 4; CargaInternaAdicional = 0;
            SuperiorClimatizado = true; InferiorClimatizado = true; LateralesClimatizado = false;
            MuroExterior = 0; TechoExterior = 0; SueloExterior = 0; Cristal = 0;
            Paredes = new[]
            {
                new Pared { Orientacion = "Süd", VentanaB = 2, VentanaH = 1.5, VentanaUnidades = 1 },
                new Pared { Orientacion = "Innenwand" },
                new Pared { Orientacion = "Innenwand" },
                new Pared { Orientacion = "Innenwand" }
            };
            TechoVentanaB = 0; TechoVentanaH = 0; TechoVentanaUnidades = 0; TechoVentanaAisla = 0;
            ParedesExteriores = ParedesInteriores = TechoSuelo = Ventanas = PersonasCarga = Iluminacion = 0;
            CargasInteriores = CargasExteriores = Total = 0;
            Momento = "";
        }

        public void calcula()
        {
            if (Largo <= 0 || Ancho <= 0 || Alto <= 0) throw new ArgumentException("room size");
            double area = Largo * Ancho;
            double ta = Valor(areaTemp, $"ZONA = {Zona} AND CIUDAD = {(CentroCiudad ? 1 : 0)}", "TA");
            double factorSombra = Valor(sa, $"CIUDAD = {(CentroCiudad ? 1 : 0)}", "SA");
            double b = Valor(Acristalado, $"ID = {Cristal}", "B");
            int masaMuro = Convert.ToInt32(Valor(Muros, $"ID = {MuroExterior}", "MASA"));
            double uMuro = Valor(Muros, $"ID = {MuroExterior}", "U");

            double paredesExt = 0, paredesInt = 0, ventanas = 0, mayorSolar = 0;
            string momento = "";
            // Walls 1 and 3 run along the length, 2 and 4 along the width.
            for (int i = 0; i < 4; i++)
            {
                var p = Paredes[i] ?? new Pared { Orientacion = "Innenwand" };
                double aPared = (i % 2 == 0 ? Largo : Ancho) * Alto;
                if (p.Orientacion == "Innenwand")
                {
                    if (!LateralesClimatizado)
                        paredesInt += aPared * Valor(Innen, $"ID = {p.Innen}", "U") * Valor(Innen, $"ID = {p.Innen}", "DT");
                    continue;
                }
                double aVentana = Math.Min(p.VentanaB * p.VentanaH * p.VentanaUnidades, aPared);
                paredesExt += (aPared - aVentana) * uMuro * Valor(difParedes, $"ORIENTACION = '{Texto(p.Orientacion)}' AND MASA = {masaMuro}", "DTEQ");
                if (aVentana > 0)
                {
                    double solar = Solar(aVentana, b, p.Orientacion, factorSombra);
                    ventanas += aVentana * Valor(Aislamientos, $"ID = {p.VentanaAisla}", "U") * (ta - TempInterior) + solar;
                    if (solar > mayorSolar) { mayorSolar = solar; momento = Hora(p.Orientacion); }
                }
            }

            // Roof (with its windows) and floor, unless the room above or below is conditioned.
            double techoSuelo = 0;
            if (!SuperiorClimatizado)
            {
                double aVentana = Math.Min(TechoVentanaB * TechoVentanaH * TechoVentanaUnidades, area);
                int masaTecho = Convert.ToInt32(Valor(Techos, $"ID = {TechoExterior}", "MASA"));
                techoSuelo += (area - aVentana) * Valor(Techos, $"ID = {TechoExterior}", "U") * Valor(difTechos, $"MASA = {masaTecho}", "DTEQ");
                if (aVentana > 0)
                {
                    double solar = Solar(aVentana, b, "Horizontal", factorSombra);
                    ventanas += aVentana * Valor(Aislamientos, $"ID = {TechoVentanaAisla}", "U") * (ta - TempInterior) + solar;
                    if (solar > mayorSolar) { mayorSolar = solar; momento = Hora("Horizontal"); }
                }
            }
            if (!InferiorClimatizado)
                techoSuelo += area * Valor(Suelos, $"ID = {SueloExterior}", "U") * Valor(Suelos, $"ID = {SueloExterior}", "DT");

            // People: heat per person for the activity at the nearest tabulated room temperature.
            var filasPersonas = personasCalor.Select($"ACTIVIDAD = {Actividad}");
            if (filasPersonas.Length == 0) throw new ArgumentException("PersonasCalor: " + Actividad);
            var fila = filasPersonas.OrderBy(r => Math.Abs(Convert.ToDouble(r["TI"]) - TempInterior)).First();
            double personas = Personas * Convert.ToDouble(fila["Q"]);
            double iluminacion = LucesPotencia * LucesUso;

            ParedesExteriores = Math.Round(paredesExt);
            ParedesInteriores = Math.Round(paredesInt);
            TechoSuelo = Math.Round(techoSuelo);
            Ventanas = Math.Round(ventanas);
            PersonasCarga = Math.Round(personas);
            Iluminacion = Math.Round(iluminacion);
            CargasInteriores = Math.Round(personas + iluminacion + CargaInternaAdicional + paredesInt);
            CargasExteriores = Math.Round(paredesExt + techoSuelo + ventanas);
            Total = CargasInteriores + CargasExteriores;
            Momento = momento;
        }

        /// <summary>Solar gain through a window: A · b · (Imax · sa + Idiff,max · (1 − sa)) · si.</summary>
        private double Solar(double a, double b, string orientacion, double factorSombra)
        {
            double iMax = Valor(imax, $"ORIENTACION = '{Texto(orientacion)}'", "I");
            double iDiff = Valor(idiffmax, $"ORIENTACION = '{Texto(orientacion)}'", "I");
            double s = Valor(si, $"TIPO = {Tipo} AND ORIENTACION = '{Texto(orientacion)}'", "SI");
            return a * b * (iMax * factorSombra + iDiff * (1 - factorSombra)) * s;
        }

        private string Hora(string orientacion) => $"{Convert.ToInt32(Valor(imax, $"ORIENTACION = '{Texto(orientacion)}'", "HORA")):00}:00";
    }
}
