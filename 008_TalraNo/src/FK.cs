/*
 * Holds one recorded trace per geophone and turns the set into frequency–wavenumber,
 * slowness–frequency and velocity–frequency maps. Traces go into LetturaGeofoni through
 * LeggiLetturaGeofono or AddTraccia, each filling the first empty slot allocated by the
 * constructor or Inizializza. Every transform then reads those rows, expects them all filled and
 * at least as long as row 0, and writes some of the step fields df, dk, dv, dl or dp as a side
 * effect. Several methods read the fields dt and dx, which within this class only DDFT assigns, so
 * those fields must be set first. Long loops raise FK_progress and call Application.DoEvents, so a
 * form can show progress while the work runs on the UI thread.
 */
using System;
using System.IO;
using System.Windows.Forms;
using System.Collections;
using System.Collections.Generic;
using Complex;
using System.Linq;

namespace TalraNo
{
    [Serializable]
    public class FK
    {
        /// <summary>
        /// Progress payload: max is the step count of the current stage and value is the step just
        /// reached. Stages usually report value 0 before and after their loop, which resets a bar.
        /// </summary>
        public class FKEventArgs : EventArgs
        {
            public int max;
            public int value;
            public FKEventArgs(int max, int value)
            {
                this.max = max;
                this.value = value;
            }
        }
        /// <summary>
        /// matrice contenente le letture di ciascun geofono
        /// </summary>
        public double[][] LetturaGeofoni;
        /// <summary>
        /// Matrice della doppia trasformata
        /// la prima dimensione è il numero di geofoni
        /// la seconda dimensione è la lunghezza della traccia
        /// </summary>
        public Complex.Complex[][] DoppiaTrasformata;
        /// <summary>
        /// Passo di campionamento 1/(lunghezza temporale totale)
        /// passo in frequenza
        /// </summary>
        public double df;
        /// <summary>
        ///  Passo di campionamento nel numero d'onda
        /// </summary>
        public double dk;
        /// <summary>
        /// passo di velocità
        /// </summary>
        public double dv;
        /// <summary>
        /// passo di lentezza
        /// </summary>
        public double dl;
        /// <summary>
        /// passo spaziale
        /// </summary>
        public double dp;
        /// <summary>
        /// Passo posizionale lungo x
        /// </summary>
        public double dx;
        /// <summary>
        /// Passo temporale lungo t
        /// </summary>
        public double dt;
        /// <summary>
        /// messaggio dell'ultimo errore
        /// </summary>
        public string Errore;

        /// <summary>
        /// Allocates NumGeofoni empty slots. A slot counts as free while it is null, which is how
        /// AddTraccia and LeggiLetturaGeofono find where to store the next trace.
        /// </summary>
        public FK(int NumGeofoni)
        {
            // numero di sismogrammi analizzati per le varie profondità
            LetturaGeofoni = new double[NumGeofoni][];
            DoppiaTrasformata = new Complex.Complex[NumGeofoni][];
        }
        /// <summary>
        /// Complex exponential e^a·(cos b + i sin b). Every transform here calls it with a zero
        /// real part to get a unit phase factor; for example, Z = (0, π) gives (−1, ≈0).
        /// </summary>
        private static Complex.Complex Exp(Complex.Complex Z)
        {

            double a = Z.Re;
            double b = Z.Im;
            double Exp = Math.Exp(a);
            return new Complex.Complex((Exp * Math.Cos(b)), (Exp * Math.Sin(b)));
        }
        /// <summary>
        /// Divides every element by the complex value of largest modulus, so that element becomes 1
        /// + 0i and all others keep their modulus ratio and phase relative to it. The strict
        /// comparison keeps the first maximum on ties, and the result is a new matrix, leaving mat
        /// unchanged.
        /// </summary>
        private Complex.Complex[][] Normalizza(ref Complex.Complex[][] mat)
        {
            Complex.Complex[][] temp1;
            double max = 0;
            int i;
            int maxi = 0, maxj = 0;
            int j;

            temp1 = new Complex.Complex[mat.Length][];

            for (i = 0; i < mat.Length; i++)
            {

                temp1[i] = new Complex.Complex[mat[i].Length];
                for (j = 0; j < mat[i].Length; j++)
                {
                    if (mat[i][j].Abs > max)
                    {
                        max = mat[i][j].Abs;
                        maxi = i; maxj = j;
                    }

                }
            }
            Complex.Complex v = mat[maxi][maxj];
            for (i = 0; i < mat.Length; i++)
            {
                for (j = 0; j < mat[i].Length; j++)
                {
                    temp1[i][j] = mat[i][j] / v;
                }
            }


            return temp1;

        }

        /// <summary>
        /// Scales by the largest value in the whole matrix, not the largest magnitude, so the peak
        /// becomes 1. For example, a maximum of 4 turns 2 into 0.5. The result is a new matrix.
        /// </summary>
        public double[][] Normalizza(ref double[][] mat)
        {
            int i, j;
            double Max = 0;
            double[][] res = new double[mat.Length][];

            for (i = 0; i < mat.Length; i++)
            {
                if (Max < mat[i].Max())
                    Max = mat[i].Max();
            }
            for (i = 0; i < mat.Length; i++)
            {
                res[i] = new double[mat[i].Length];
                for (j = 0; j < mat[i].Length; j++)
                {
                    res[i][j] = mat[i][j] / Max;
                }

            }
            return res;

        }

        /// <summary>
        /// Normalises each column on its own: every value is divided by the largest value in its
        /// column, so each frequency column of a map peaks at 1 whatever its absolute energy.
        /// Example: a column 1, 3, 2 becomes 0.33, 1, 0.67. The column count is taken from the last
        /// row, so the matrix must be rectangular.
        /// </summary>
        public double[][] Normalizza2(ref double[][] mat, double fmin, double vmin)
        {
            int i, j;
            double Max = 0;
            double[][] res = new double[mat.Length][];
            for (i = 0; i < mat.Length; i++)
            {
                res[i] = new double[mat[i].Length];
            }
            int ly = mat.Length;
            int lx = mat[ly - 1].Length;
            double[] maxy = new double[lx];
            for (i = 0; i < lx; i++)
            {
                Max = mat[0][i];
                for (j = 1; j < ly; j++)
                {
                    if (mat[j][i] > Max)
                    {
                        Max = mat[j][i];
                        maxy[i] = j;
                    }
                }
                for (j = 0; j < ly; j++)
                {
                    res[j][i] = mat[j][i] / Max;
                }
            }
            return res;

        }
        /// <summary>
        /// For every column i, at frequency df·i + fmin, picks the row with the largest value among
        /// rows whose frequency-to-row-value ratio lies in [kmin, kmax]. It returns that frequency
        /// in fMassimi and the row value dv·j + vmin in valMassimi.
        /// </summary>
        public static void Massimi (double[][] Mat, double fmin, double vmin, double dx, double df, double dv, out double[] fMassimi, out double[] valMassimi)
            {
            int ly = Mat.Length;
            int lx = Mat[0].Length;
            valMassimi = new double[lx];
            fMassimi = new double[lx];
            int i, j;
            double Max, v;
            // kmax is the half-sample-rate wavenumber 1/(2dx), and kmin divides it by the column
            // count. With dx = 1 and 100 columns they are 0.5 and 0.005.
            double kmax = 1 / (2 * dx);
            double kmin = kmax / Mat[0].Length;

            for (i = 0; i < lx; i++)
            {
                Max = Mat[0][i];

                // Row 0 is the default answer, and its value seeds Max without the ratio test. A
                // column with no larger qualifying row therefore reports vmin.
                valMassimi[i] = vmin;
                fMassimi[i] = df * i + fmin;
                for (j = 1; j < ly; j++)
                {
                    // Ratio of frequency to the candidate value of row j. A row is a candidate
                    // only when this ratio lies between kmin and kmax inclusive.
                    v = (df * i + fmin) / (dv * j + vmin);
                    // Example with the range above: f = 10 and row value 100 give 0.1, so the row
                    // competes, while row value 10000 gives 0.001 and is skipped.
                    if ((Mat[j][i] > Max) && (!(v > kmax)) && (!(v < kmin)))
                    {
                        Max = Mat[j][i];

                        valMassimi[i] = dv * j + vmin;

                    }


                }
            }


        }
        /// <summary>
        /// Replaces the slot arrays, dropping every loaded trace and any previous double transform.
        /// </summary>
        public void Inizializza(int ngeofoni)
        {
            LetturaGeofoni = new double[ngeofoni][];
            DoppiaTrasformata = new Complex.Complex[ngeofoni][];
        }
        /// <summary>
        /// Reads one number per line into the first free slot. It returns false for an empty name,
        /// without touching Errore, and on any exception, keeping the message in Errore.
        /// </summary>
        public bool LeggiLetturaGeofono(string filename)
        {
            if (filename == "")
                return false;
            try
            {
                System.IO.StreamReader sr = new System.IO.StreamReader(filename);
                List<double> sismogram = new List<double>();
                double d;
                while (!sr.EndOfStream)
                {
                    // A line that does not parse adds 0, since TryParse sets d to 0 on failure.
                    // Parsing follows the current culture's decimal separator.
                    double.TryParse(sr.ReadLine(), out d);
                    sismogram.Add(d);
                }
                int i = 0;
                // Skips filled slots. When all slots are filled, i equals the slot count and the
                // store below throws, which the catch turns into false.
                while (i < LetturaGeofoni.Length && LetturaGeofoni[i] != null)
                    i++;
                if (i > LetturaGeofoni.Length)
                    return false;
                LetturaGeofoni[i] = new double[sismogram.Count];
                LetturaGeofoni[i] = sismogram.ToArray();

                sr.Close();
            }
            catch (Exception e)
            {
                Errore = e.Message;
                return false;
            }
            return true;
        }
        /// <summary>
        /// DFT doppia (nel tempo e nella posizione) delle letture dei geofoni
        /// </summary>
        /// <param name="d_t">Step temporale nel file dati</param>
        /// <param name="d_x">Step di posizione dei geofoni</param>
        public Complex.Complex[][] DDFT(ref double[][] x, double d_t, double d_x, ProgressBar pb)
        {
            // Computes the double transform by direct summation, costing O(nt²) per trace and
            // O(ngeofoni²) per frequency column. The time pass uses a positive exponent and scales
            // by dt; the space pass uses a negative exponent and scales by df.
            int i, j, k;
            int ngeofoni = LetturaGeofoni.Length;
            // nt is taken from trace 0, and every trace is indexed up to that length.
            int nt = LetturaGeofoni[0].Length;
            //analizza gli n sismogrammi registrati a varie profondità
            Complex.Complex[][] FFT1 = new Complex.Complex[ngeofoni][];
            dx = d_x;
            dt = d_t;
            // These are the steps of the result grid. nt = 1000 and dt = 0.001 give df = 1, and 24
            // geophones at dx = 2 give dk ≈ 0.0208.
            df = 1 / (nt * dt);
            dk = 1 / (ngeofoni * dx);
            DoppiaTrasformata = new Complex.Complex[ngeofoni][];

            // Each of the two passes advances the bar once per (geophone, sample) pair, so
            // together they reach exactly 2·nt·ngeofoni.
            pb.Maximum = 2 * nt * ngeofoni;
            pb.Value = 0;
            // DoEvents lets the form repaint and handle input while this runs on the UI thread,
            // and the calls inside the loops keep that going.
            Application.DoEvents();
            FK_progress(this, new FKEventArgs(ngeofoni, 0));
            for (i = 0; i < ngeofoni; i++)
            {
                FK_progress(this, new FKEventArgs(ngeofoni, i));
                FFT1[i] = new Complex.Complex[nt];
                DoppiaTrasformata[i] = new Complex.Complex[nt];
                // Row i, column j of FFT1 is frequency index j of geophone i, summed over all nt
                // samples with exp(+2πi·kj/nt) and scaled by dt.
                for (j = 0; j < nt; j++)
                {
                    FFT1[i][j] = new Complex.Complex(0, 0);
                    for (k = 0; k < nt; k++)
                        FFT1[i][j] = FFT1[i][j] + (new Complex.Complex(LetturaGeofoni[i][k], 0)) * (Exp(new Complex.Complex(0, (2 * Math.PI * k * j / nt))));
                    FFT1[i][j] = FFT1[i][j] * new Complex.Complex(dt, 0);
                    pb.Value = pb.Value + 1;
                    Application.DoEvents();
                }
                Application.DoEvents();
            }
            FK_progress(this, new FKEventArgs(nt, 0));
            for (j = 0; j < nt; j++)
            {
                FK_progress(this, new FKEventArgs(nt, j));
                // The second pass transforms each frequency column across geophones with
                // exp(−2πi·ki/ngeofoni), so row i of the result becomes wavenumber index i.
                for (i = 0; i < ngeofoni; i++)
                {
                    DoppiaTrasformata[i][j] = new Complex.Complex(0, 0);
                    for (k = 0; k < ngeofoni; k++)
                        DoppiaTrasformata[i][j] = DoppiaTrasformata[i][j] + FFT1[k][j] * Exp(new Complex.Complex(0, (-2 * Math.PI * k * i / ngeofoni)));
                    DoppiaTrasformata[i][j] = DoppiaTrasformata[i][j] * new Complex.Complex(df, 0);
                    pb.Value = pb.Value + 1;
                }
                Application.DoEvents();
            }
            FK_progress(this, new FKEventArgs(nt, 0));
            return DoppiaTrasformata;
        }
        /// <summary>
        /// evento da generare durante le fasi lunghe
        /// in cui inviare il valore attuale e il massimo da
        /// riflettere in una ProgressBar
        /// </summary>
        public event FK_progress_delegate FK_progress;
        /// <summary>
        /// Signature of FK_progress handlers. The event is raised without a null check, so a
        /// handler must be attached before calling any method that reports progress.
        /// </summary>
        public delegate void FK_progress_delegate(object sender, FKEventArgs e);
        /// <summary>
        /// Questa funzione calcola la mappa di lentezza a partire dalla
        /// collezione di sismogrammi caricati
        /// </summary>
        /// <param name="l_min">lentezza minima</param>
        /// <param name="l_max">lentezza massima</param>
        /// <param name="l_passo">passo sulla scala della lentezza</param>
        /// <param name="f_min">frequenza minima</param>
        /// <param name="f_max">frequenza massima</param>
        /// <param name="f_passo">passo sulla frequenza</param>

        public double[][] MappaLentezza(double l_min, double l_max, double l_passo, double f_min, double f_max, double f_passo)
        {
            // Stack-then-transform slowness map. The first stage builds x[i, k] by adding, across
            // geophones j, the sample at time i + k·j, a moveout of k samples per geophone. The
            // second stage takes a direct DFT of each stacked column at frequencies f_min + k·df
            // and stores its modulus times dp. Rows are slowness steps and columns are
            // frequencies.
            dp = l_passo;
            df = f_passo;
            double[][] massime;
            int i, j, k, p;
            int n_geofoni = LetturaGeofoni.Length;
            // Counts are truncated: l_min = 0, l_max = 0.01 and l_passo = 0.001 give p = 10
            // slowness rows. A range that is not a multiple of the step drops the last partial
            // step.
            p = (int)((l_max - l_min) / l_passo);
            int n_tempi = LetturaGeofoni[0].Length;

            int n;
            double[,] x = new double[n_tempi, p];
            // This is the time step implied by the requested frequency step, so each frequency
            // k·df + f_min is evaluated with e^(−2πi f t) at t = j·deltat.
            double deltat = 1 / (n_tempi * df);
            n = (int)((f_max - f_min) / df);
            FK_progress(this, new FKEventArgs(n_tempi, 0));
            for (i = 0; i < n_tempi; i++)
            {
                FK_progress(this, new FKEventArgs(n_tempi, i));
                // The bound keeps i + k·j below n_tempi for every geophone j. With n_tempi = 100,
                // 4 geophones and i = 90, k runs from 0 to 2 and the last index read is 90 + 2·3 =
                // 96. Cells the bound excludes stay 0.
                for (k = 0; (k * n_geofoni < (n_tempi - i)) && (k < p); k++)
                {
                    for (j = 0; j < n_geofoni; j++)
                        x[i, k] += LetturaGeofoni[j][i + k * j];
                    Application.DoEvents();
                }
            }
            // calcolo la mappa dell'energia per la lentezza
            massime = new double[p][];
            FK_progress(this, new FKEventArgs(p, 0));
            for (i = 0; i < p; i++)
            {
                FK_progress(this, new FKEventArgs(p, i));
                massime[i] = new double[n];
                for (k = 0; k < n; k++)
                {
                    Complex.Complex c = new Complex.Complex(0, 0);
                    for (j = 0; j < n_tempi; j++)
                        c += new Complex.Complex(x[j, i], 0) * Exp(new Complex.Complex(0, -2 * Math.PI * (k * df + f_min) * j * deltat));
                    massime[i][k] = c.Abs * dp;
                    Application.DoEvents();
                }
            }
            FK_progress(this, new FKEventArgs(p, 0));
            return massime;

        }
        /// <summary>
        /// Phase-shift slowness map using one FFT per trace. Each geophone's spectrum Y is computed
        /// once; then, for every frequency bin and slowness s, the spectra are summed with
        /// exp(−2πi·f·s·j·dx), which lines up a wave crossing the array with that slowness. The
        /// modulus is stored with slowness in rows and frequency in columns, and Normalizza2 then
        /// scales each frequency column to a peak of 1.
        /// </summary>
        public double[][] MappaLentezzaFast(ref double[][] x, double l_min, double l_max, double l_passo, double f_min, double f_max)
        {
            double[][] massime;
            int i;
            //calcolo il logaritmo in base 2 del numero di campioni:
            //se non è intero aggiungo zeri fino alla potenza del 2 superiore
            double logaritmo2 = Math.Log10(x[0].Length) / Math.Log10(2);
            //calcolo la potenza del 2 superiore
            int potenza2 = (int)Math.Pow(2, (int)logaritmo2 + 1);
            // For example, 1000 samples give log2 ≈ 9.97 and a target of 1024, so 24 zeros are
            // appended; an exact power such as 1024 is left as it is.
            if (Math.Truncate(logaritmo2) - logaritmo2 != 0)
            {
                double[] dummy = new double[potenza2 - x[0].Length];

                // Padding replaces the rows of the array passed as x. The transform below reads
                // LetturaGeofoni, so it sees padded, power-of-two traces only when x is that same
                // array.
                for (int q = 0; q < x.Length; q++)
                {
                    List<double> sismogram = new List<double>();

                    sismogram.AddRange(x[q]);
                    sismogram.AddRange(dummy);
                    x[q] = sismogram.ToArray();
                }
            }
            dl = l_passo;
            // This reads the dt field, which must already hold the sample step. With 1024 samples
            // and dt = 0.001, df ≈ 0.977.
            df = 1 / (LetturaGeofoni[0].Length * dt);
            int l = (int)((l_max - l_min) / dl);
            int n_tempi = LetturaGeofoni[0].Length;
            int n_geofoni = LetturaGeofoni.Length;
            Complex.Complex[][] Y = new Complex.Complex[n_geofoni][];
            int f = (int)((f_max - f_min) / df);
            int j, k, p;
            Complex.Complex my_sum;
            FK_progress(this, new FKEventArgs(n_geofoni, 0));
            for (k = 0; k < n_geofoni; k++)
            {
                FK_progress(this, new FKEventArgs(n_geofoni, k));
                Y[k] = new Complex.Complex[LetturaGeofoni[0].Length];
                for (i = 0; i < n_tempi; i++)
                    Y[k][i] = new Complex.Complex(LetturaGeofoni[k][i], 0);
                // Transform with a positive exponent, matching the time pass of DDFT; the spectrum
                // is not scaled here.
                FFT(ref Y[k], (ulong)LetturaGeofoni[0].Length, 1);
                Application.DoEvents();
            }
            FK_progress(this, new FKEventArgs(f, 0));
            massime = new double[l][];
            for (k = 0; k < l; k++)
                massime[k] = new double[f];
            // p is the bin of f_min, rounded down, so column k is bin k + p at frequency (k +
            // p)·df. With df ≈ 0.977 and f_min = 5, p = 5 and column 0 sits at about 4.88. A band
            // reaching past the last bin returns null.
            p = (int)(f_min / df);
            if (f + p > n_tempi)
                return null;
            for (k = 0; k < f; k++)
            {
                FK_progress(this, new FKEventArgs(f, k));
                for (i = 0; i < l; i++)
                {
                    my_sum = new Complex.Complex(0, 0);
                    for (j = 0; j < n_geofoni; j++)
                        my_sum = my_sum + Y[j][k + p] * Exp(new Complex.Complex(0, -2 * Math.PI * (k + p) * df * ((i * dl) + l_min) * j * dx));
                    // dl·dt is a constant factor, so after the per-column normalisation below it
                    // does not change the result.
                    massime[i][k] = my_sum.Abs * dl * dt;
                }
                Application.DoEvents();
            }
            FK_progress(this, new FKEventArgs(f, 0));
            massime = Normalizza2(ref massime, f_min, l_min);
            return massime;
        }
        /// <summary>
        /// Calcola la mappa di lentezza con una DFT diretta delle letture dei geofoni
        /// </summary>
        /// <param name="l_min">la lentezza minima</param>
        /// <param name="l_max">la lentezza massima</param>
        /// <param name="l_passo">il passo dell'integrazione</param>
        /// <param name="f_min">frequenza minima</param>
        /// <param name="f_max">frequenza massima</param>
        /// <param name="f_passo">passo sulla frequenza</param>
        public double[][] MappaLentezzaDFT(double l_min, double l_max, double l_passo, double f_min, double f_max, double f_passo)
        {
            // Same slowness map as MappaLentezzaFast, but the time transform is a direct DFT of
            // every bin of every trace with exp(+2πi·ik/N), scaled by dt and stored as x[bin,
            // geophone]. It reads the dt and dx fields and takes the frequency step from f_passo.
            dp = l_passo;
            df = f_passo;
            double[][] massime;
            int i, j;
            int n_lentezze = (int)((l_max - l_min) / dp);
            int n_frequenze = (int)((f_max - f_min) / df);
            int n_geofoni = LetturaGeofoni.Length;
            Complex.Complex[,] x = new Complex.Complex[LetturaGeofoni[0].Length, n_geofoni];
            for (i = 0; i < LetturaGeofoni[0].Length; i++)
            {
                for (j = 0; j < n_geofoni; j++)
                {
                    x[i, j] = new Complex.Complex(0, 0);
                    for (int k = 0; k < LetturaGeofoni[0].Length; k++)
                        x[i, j] += (new Complex.Complex(LetturaGeofoni[j][k], 0)) * Exp(new Complex.Complex(0, 2 * Math.PI * i * k / LetturaGeofoni[0].Length));
                    x[i, j] *= new Complex.Complex(dt, 0);
                }
            }
            // n_lentezze rows (slowness) by n_frequenze columns (frequency), weighted by dp and not
            // normalised.
            int k0 = (int)(f_min / df);
            // k0 is the first bin used, rounded down: f_min = 10 and f_passo = 0.5 give k0 = 20.
            // Null is returned when k0 plus the band width passes the trace length.
            if (n_frequenze + k0 > LetturaGeofoni[0].Length)
                return null;
            massime = new double[n_lentezze][];
            for (i = 0; i < n_lentezze; i++)
                massime[i] = new double[n_frequenze];
            for (i = 0; i < n_frequenze; i++)
            {
                for (j = 0; j < n_lentezze; j++)
                {
                    // Slowness j is j·dp + l_min. Each geophone's bin is rotated by
                    // exp(−2πi·f·s·k·dx) before summing, so energy moving at that slowness adds in
                    // phase.
                    Complex.Complex y = new Complex.Complex(0, 0);
                    for (int k = 0; k < n_geofoni; k++)
                        y += x[i + k0, k] * Exp(new Complex.Complex(0, -2 * Math.PI * (i + k0) * f_passo * ((j * dp) + l_min) * k * dx));
                    massime[j][i] = y.Abs * dp;
                }
            }
            return massime;
        }

        public double[][] MappaVelocita(double v_min, double v_max, double v_passo, double f_min, double f_max)
        {
            // Velocity map built like the slowness maps, with slowness 1/v. It takes a direct DFT
            // of every trace with a negative exponent, scaled by dt, then, for each frequency bin
            // and velocity, sums over geophones with exp(+2πi·f·k·dx/v). The time and space
            // exponents again have opposite signs. Rows are velocities and columns are
            // frequencies, weighted by dv and not normalised; the method reads the dt and dx
            // fields.
            dv = v_passo;
            double[][] massime;
            int i, j, k, p;
            int n_tempi = LetturaGeofoni[0].Length;
            p = (int)((v_max - v_min) / dv);
            int n_geofoni = LetturaGeofoni.Length;
            int n;
            Complex.Complex[,] x = new Complex.Complex[n_tempi, n_geofoni];
            df = 1 / (n_tempi * dt);
            n = (int)((f_max - f_min) / df);
            FK_progress(this, new FKEventArgs(n_tempi, 0));
            for (i = 0; i < n_tempi; i++)
            {
                FK_progress(this, new FKEventArgs(n_tempi, i));
                for (j = 0; j < n_geofoni; j++)
                {
                    x[i, j] = new Complex.Complex(0, 0);

                    for (k = 0; k < n_tempi; k++)
                        x[i, j] = x[i, j] + (new Complex.Complex(LetturaGeofoni[j][k], 0)) * Exp(new Complex.Complex(0, -2 * Math.PI * i * k / n_tempi));

                    x[i, j] = x[i, j] * new Complex.Complex(dt, 0);
                }
                Application.DoEvents();
            }
            // k0 is the bin of f_min, and a band running past the trace length returns null before
            // the map is allocated.
            int k0 = (int)(f_min / df);
            if (n + k0 > n_tempi)
                return null;
            // calcolo la mappa dell'energia per la velocità
            massime = new double[p][];
            for (i = 0; i < p; i++)
                massime[i] = new double[n];
            FK_progress(this, new FKEventArgs(n, 0));
            for (i = 0; i < n; i++)
            {
                FK_progress(this, new FKEventArgs(n, i));
                for (j = 0; j < p; j++)
                {
                    // Velocity j is j·dv + v_min; v_min = 100, dv = 10 and j = 2 give 120, a
                    // slowness of about 0.00833. v_min must be nonzero because it divides the
                    // phase at j = 0.
                    Complex.Complex c = new Complex.Complex(0, 0);
                    for (k = 0; k < n_geofoni; k++)
                        c += x[i + k0, k] * Exp(new Complex.Complex(0, 2 * Math.PI * (i + k0) * df / ((j * dv) + v_min) * k * dx));
                    massime[j][i] = c.Abs * dv;
                }
                Application.DoEvents();
            }
            FK_progress(this, new FKEventArgs(n, 0));
            return massime;
        }

        /// <summary>
        /// Esegue una versione ad array della funzione FFT
        /// </summary>
        /// <param name="data">campioni da trasformare, sostituiti dalla trasformata</param>
        /// <param name="number_of_complex_samples">numero di campioni complessi</param>
        /// <param name="isign">segno dell'esponente</param>
         public void FFT(ref Complex.Complex[] data, ulong number_of_complex_samples, int isign)
        {
            // In-place iterative radix-2 transform. data is first reordered through a bit-reversal
            // table built from data.Length; then butterflies of doubling length le combine pairs i
            // and i + m with twiddle exp(isign·2πi·j/le). No 1/n scaling is applied. data.Length
            // must be a power of two and n should equal it, since the reorder uses data.Length and
            // the butterflies use n.
            ulong n = number_of_complex_samples;
            ulong m, i, j, le, le2;
            int[] V = new int[data.Length];
            string Binario, Binario_invertito;
            int LengthBinario, k;

            int numeroBit = (data.Length) - 1;
            Binario = Convert.ToString(numeroBit, 2);
            numeroBit = Binario.Length;
            numeroBit = (int)(Math.Log(data.Length) / Math.Log(2));

            for (k = 1; k < data.Length; k++)
            {
                if (V[k] == 0)
                {
                    Binario = Convert.ToString(k, 2);
                    Binario_invertito = "";
                    for (i = 0; i < (ulong)(Binario.Length); i++)
                        Binario_invertito = Binario_invertito + Binario[Binario.Length - 1 - (int)i];
                    LengthBinario = Binario.Length;
                    for (i = (ulong)LengthBinario; i < (ulong)numeroBit; i++)
                        Binario_invertito = Binario_invertito + "0";
                    V[k] = Convert.ToInt32(Binario_invertito, 2);
                }
            }
            // The copy is needed because the reorder reads from positions it would otherwise
            // already have overwritten.
            Complex.Complex[] temp = (Complex.Complex[])data.Clone();


            for (k = 0; k < data.Length; k++)
            {
                data[k] = temp[V[k]];
            }
            Complex.Complex w;
            Complex.Complex temp1;
            // With le = 2 the twiddle is 1, and neighbouring pairs become sum and difference. With
            // le = 4, isign = −1 and j = 1, the twiddle is exp(−iπ/2) = −i.
            for (m = 1; n > m; m = le)
            {
                le = m * 2;
                for (j = 0; j < m; j++)
                {
                    w = Exp(new Complex.Complex(0, (isign * 2 * Math.PI * j / (le))));
                    for (i = j; i < n; i = i + le)
                    {
                        le2 = i + m;
                        temp1 = data[le2] * w;
                        data[le2] = (data[i] - temp1);
                        data[i] = data[i] + temp1;
                    }
                }
            }
        }

        /// <summary>
        /// Ridimensiono la matrice portandola alla potenza del 2 superiore
        /// riempiendo di zeri
        /// così da poter applicare la FFT e calcolare mappe a più alta risoluzione
        /// </summary>
        /// <param name="x"></param>
        /// <param name="dt"></param>
        /// <param name="dx"></param>
        public Complex.Complex[][] DFFT(ref double[][] x, double dt, double dx)
        {
            // Zero-pads both axes to powers of two and copies the traces into DoppiaTrasformata.
            // It then FFTs every trace in time with isign −1 and every column across geophones
            // with isign +1, scales by df·dt, and returns the result divided by its
            // largest-modulus element. Because x is passed by ref, the caller's variable ends up
            // holding the padded matrix. The dt and dx parameters set df and dk but not the fields
            // of the same name.
            int j;
            // rendo la lunghezza della mia stazione pari alla potenza di 2 successiva
            double logaritmo2 = Math.Log10(x[0].Length) / Math.Log10(2);
            int potenza2 = (int)Math.Pow(2, (int)logaritmo2 + 1);
            if (Math.Truncate(logaritmo2) - logaritmo2 != 0)
            {
                double[] dummy = new double[potenza2 - x[0].Length];

                for (int p = 0; p < x.Length; p++)
                {
                    List<double> sismogram = new List<double>();

                    sismogram.AddRange(x[p]);
                    sismogram.AddRange(dummy);
                    x[p] = sismogram.ToArray();
                }
            }
            // Rendo il numero di geofoni potenza del 2
            logaritmo2 = Math.Log10(x.Length) / Math.Log10(2);
            potenza2 = x.Length;
            if (Math.Truncate(logaritmo2) - logaritmo2 != 0)
            {
                potenza2 = (int)Math.Pow(2, (int)logaritmo2 + 1);
                List<double[]> temp = new List<double[]>();
                double[] dummy = new double[x[0].Length];
                
                temp.AddRange(x);
                for (j = x.Length; j < potenza2; j++)
                    temp.Add(dummy);
                x = temp.ToArray();
            }
            // These are the steps of the padded grid, so in the example above df and dk describe
            // 1024 and 32 points.
            df = 1 / (x[0].Length * dt);
            dk = 1 / (x.Length * dx);
            DoppiaTrasformata = new Complex.Complex[x.Length][];
            int tracceCopiate = 0;
            // The copy stage reports against 2·rows + columns, and the later stages restart with
            // their own maximum.
            FK_progress(this, new FKEventArgs(2 * x.Length + x[0].Length, 0));
            for (int i = 0; i < DoppiaTrasformata.Length; i++)
            {
                DoppiaTrasformata[i] = new Complex.Complex[x[i].Length];
                for (j = 0; j < DoppiaTrasformata[i].Length; j++)
                {
                    DoppiaTrasformata[i][j] = new Complex.Complex(x[i][j], 0);
                }
                tracceCopiate++;
                FK_progress(this, new FKEventArgs(2 * x.Length + x[0].Length, tracceCopiate));
                Application.DoEvents();
            }

            Complex.Complex[] dummy2;
            FK_progress(this, new FKEventArgs(DoppiaTrasformata.Length, 0));
            for (int i = 0; i < DoppiaTrasformata.Length; i++)
            {
                FK_progress(this, new FKEventArgs(DoppiaTrasformata.Length, i));
                FFT(ref DoppiaTrasformata[i], (ulong)DoppiaTrasformata[i].Length, -1);
                Application.DoEvents();
            }
            // df·dt equals 1/N for the padded length N, and any common factor is cancelled anyway
            // by the division in Normalizza.
            Complex.Complex c = new Complex.Complex(df * dt, 0);
            FK_progress(this, new FKEventArgs(DoppiaTrasformata[0].Length, 0));
            for (int i = 0; i < DoppiaTrasformata[0].Length; i++)
            {
                FK_progress(this, new FKEventArgs(DoppiaTrasformata[0].Length, i));
                // Column i is gathered across geophones, transformed, scaled and written back,
                // because the FFT works on one contiguous array.
                dummy2 = new Complex.Complex[DoppiaTrasformata.Length];
                for (j = 0; j < DoppiaTrasformata.Length; j++)
                    dummy2[j] = DoppiaTrasformata[j][i];
                for (j = DoppiaTrasformata.Length; j < potenza2; j++)
                    dummy2[j] = new Complex.Complex(0, 0);
                FFT(ref dummy2, (ulong)dummy2.Length, 1);
                for (j = 0; j < dummy2.Length; j++)
                    DoppiaTrasformata[j][i] = dummy2[j] * c;
                Application.DoEvents();
            }
            FK_progress(this, new FKEventArgs(DoppiaTrasformata[0].Length, 0));
            return Normalizza(ref DoppiaTrasformata);
        }
        /// <summary>
        /// in questa funzione applico la FFT alla mia collezione
        /// per calcolare la mappa di velocità
        /// </summary>
        /// <param name="x"></param>
        /// <param name="v_min">velocità minima</param>
        /// <param name="v_max">velocità massima</param>
        /// <param name="v_passo">passo di velocità</param>
        /// <param name="f_min">frequenza minima</param>
        /// <param name="f_max">frequenza massima</param>
        /// <returns></returns>
        public double[][] MappaVelocitaFast(ref double[][] x, double v_min, double v_max, double v_passo, double f_min, double f_max)
        {
            // Velocity counterpart of MappaLentezzaFast. It pads the rows of x, FFTs each trace of
            // LetturaGeofoni, then sums bin k + p over geophones with exp(−2πi·f·j·dx/v) for v =
            // i·dv + v_min. It stores the modulus times dv·dt and normalises each frequency column
            // with Normalizza2. The method reads the dt and dx fields and returns null when the
            // band passes the last bin.
            double[][] massime;
            int i;
            //calcolo il logaritmo in base 2 del numero di campioni:
            //se non è intero aggiungo zeri fino alla potenza del 2 superiore
            double logaritmo2 = Math.Log10(x[0].Length) / Math.Log10(2);
            //calcolo la potenza del 2 superiore
            int potenza2 = (int)Math.Pow(2, (int)logaritmo2 + 1);
            if (Math.Truncate(logaritmo2) - logaritmo2 != 0)
            {
                double[] dummy = new double[potenza2 - x[0].Length];

                for (int q = 0; q < x.Length; q++)
                {
                    List<double> sismogram = new List<double>();

                    sismogram.AddRange(x[q]);
                    sismogram.AddRange(dummy);
                    x[q] = sismogram.ToArray();
                }
            }
            dv = v_passo;
            df = 1 / (LetturaGeofoni[0].Length * dt);
            int j, k, p, n;
            Complex.Complex my_sum;
            int l = (int)((v_max - v_min) / dv);
            int n_tempi = LetturaGeofoni[0].Length;
            int n_geofoni = LetturaGeofoni.Length;
            Complex.Complex[][] Y = new Complex.Complex[n_geofoni][];
            n = (int)((f_max - f_min) / df);
            FK_progress(this, new FKEventArgs(n_geofoni, 0));
            for (k = 0; k < n_geofoni; k++)
            {
                FK_progress(this, new FKEventArgs(n_geofoni, k));
                Y[k] = new Complex.Complex[LetturaGeofoni[0].Length];
                for (i = 0; i < n_tempi; i++)
                    Y[k][i] = new Complex.Complex(LetturaGeofoni[k][i], 0);
                // Same unscaled positive-exponent FFT per trace as in MappaLentezzaFast.
                FFT(ref Y[k], (ulong)LetturaGeofoni[0].Length, 1);
                Application.DoEvents();
            }
            FK_progress(this, new FKEventArgs(n, 0));
            massime = new double[l][];
            for (k = 0; k < l; k++)
                massime[k] = new double[n];
            // p is the bin of f_min, rounded down, so column k holds frequency (k + p)·df.
            p = (int)(f_min / df);
            if ((n + p) > n_tempi)
                return null;
            for (k = 0; k < n; k++)
            {
                FK_progress(this, new FKEventArgs(n, k));
                for (i = 0; i < l; i++)
                {
                    my_sum = new Complex.Complex(0, 0);
                    for (j = 0; j < n_geofoni; j++)
                        my_sum = my_sum + Y[j][k + p] * Exp(new Complex.Complex(0, -2 * Math.PI * (k + p) * df / ((i * dv) + v_min) * j * dx));
                    massime[i][k] = my_sum.Abs * dv * dt;
                }
                Application.DoEvents();
            }
            FK_progress(this, new FKEventArgs(n, 0));
            massime = Normalizza2(ref massime, f_min, v_min);
            return massime;
        }
        public bool AddTraccia(ArrayList Tr)
        {
            try
            {
                // converto gli elementi arrayList in double e aggiungo la traccia
                double[] Tracce = new double[Tr.Count];
                for (int j = 0; j < Tracce.Count(); j++)
                    Tracce[j] = Convert.ToDouble(Tr[j]);
                AddTraccia(Tracce);
                return true;
            }
            catch (Exception e)
            {
                MessageBox.Show(e.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error);
                return false;
            }
        }

        /// <summary>
        /// Stores a copy of Tr in the first null slot, so later changes to Tr do not reach the
        /// stored trace. It returns false when every slot is full.
        /// </summary>
        public bool AddTraccia(double[] Tr)
        {
            try
            {
                int pos = LetturaGeofoni.Length;
                for (int i = 0; i < LetturaGeofoni.Length; i++)
                {
                    if (LetturaGeofoni[i] == null)
                    {
                        pos = i;
                        break;
                    }
                }

                if (pos >= LetturaGeofoni.Length)
                    return false;

                LetturaGeofoni[pos] = new double[Tr.Count()];
                LetturaGeofoni[pos] = Tr.ToArray();
            }
            catch (Exception e)
            {
                MessageBox.Show(e.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error);
                return false;
            }
            return true;
        }


    }
}
