/*
 * Computes cross-section values (area, section moduli, moments of inertia, static moments, radii
 * of gyration, centroid height) for circular, rectangular and half-circular sections and keeps
 * them in public fields of one object. Each shape has a pair of methods: the overload with
 * arguments stores b and h, then calls the parameterless overload, which reads the current b and h
 * and overwrites the results. The parameterless overloads can also be called directly once b and h
 * are set. Every "_n" result is copied from its gross value, so both sets stay equal after each
 * call.
 */
using System;

namespace StatikQuerschnittswerte
{
    public class Standardwerte
    {
        // Parameter für Benutzereingabe
        public int nBauteile;
        /// <summary>
        /// Set to 0 for circle, 1 for rectangle and 10 for half circle by the matching Set_ method.
        /// </summary>
        public int QuerschnittsID;
        public Single b;
        public Single h;
        public Single b_Fastener;
        public Single t_Fastener;
        public Single b_TAU;
        public Single h_TAU;

        public Single Wtor;
        public Single minWy_n;
        public Single minWz_n;
        public Single Wtor_n;

        // Output variables used for calulation purpose !!!
        public Single Wy_o;
        public Single Wy_u;
        public Single Wz_l;
        public Single Wz_r;
        public Single Wy_n_o;
        public Single Wy_n_u;
        public Single Wz_n_l;
        public Single Wz_n_r;

        public Single Iy;
        public Single Iz;
        public Single Itor;
        public Single Iy_n;
        public Single Iz_n;
        public Single Itor_n;

        public Single i_y;
        public Single i_z;

        public Single Sy_o;
        public Single Sy_u;
        public Single Sz_l;
        public Single Sz_r;
        public Single Sy_o_n;
        public Single Sy_u_n;
        public Single Sz_l_n;
        public Single Sz_r_n;

        public Single A;
        public Single A_n;

        public Single zS_ges;
        public Single xS_ges;
        /// <summary>
        /// Height of the centroid above the section's bottom edge: h / 2 for circle and rectangle.
        /// </summary>
        public Single zS_UK;
        public Single h2c;
        public Single r1;
        public Single r2;

        public Single t_Gurt;
        public Single t_Steg;

        // Function to calculate gemoetichal values of section
        public void Set_KreisQuerschnitt(Single _R)
        {
            b = 2 * _R;
            h = 2 * _R;
            Set_KreisQuerschnitt();
        }

        /// <summary>
        /// Reads only b; h is used just for zS_UK. Example with _R = 10: b = 20, A = π·400/4 ≈
        /// 314.16, Iy = π·10⁴/4 ≈ 7853.98, i_y = √(7853.98/314.16) = 5.
        /// </summary>
        public void Set_KreisQuerschnitt()
        {
            QuerschnittsID = 0;
            this.A = (Single)(Math.PI * Math.Pow(b, 2) / 4);
            this.A_n = A;

            this.Wy_o = (Single)(Math.PI * Math.Pow(b / 2, 3) / 4);
            this.Wy_u = this.Wy_o;
            this.Wz_l = this.Wy_o;
            this.Wz_r = this.Wy_o;
            this.Wtor = (Single)(Math.PI * Math.Pow(b, 3) / 16);

            this.Wy_n_o = this.Wy_o;
            this.Wy_n_u = this.Wy_u;
            this.Wz_n_l = this.Wz_l;
            this.Wz_n_r = this.Wz_r;
            this.Wtor_n = this.Wtor;

            this.Iy = (Single)(Math.PI * Math.Pow(b / 2, 4) / 4);
            this.Iz = this.Iy;
            this.Itor = (Single)(Math.PI * Math.Pow(b, 4) / 32);

            this.Iy_n = this.Iy;
            this.Iz_n = this.Iz;
            this.Itor_n = this.Itor;

            // If b is 0, A is 0 and Iy / A is 0/0 in Single, so the radii of gyration become NaN.
            this.i_y = (Single)Math.Sqrt(this.Iy / this.A);
            this.i_z = (Single)Math.Sqrt(this.Iz / this.A);

            this.zS_UK = this.h / 2;

            b_TAU = b;
            h_TAU = h;
        }

        public void Set_RechteckQuerschnitt(Single _b, Single _h)
        {
            b = _b;
            h = _h;
            Set_RechteckQuerschnitt();
        }

        /// <summary>
        /// Example with b = 2, h = 6: A = 12, Wy_o = 2·36/6 = 12, Iy = 2·216/12 = 36, Sy_o = 2·9/2
        /// = 9, i_y = √3 ≈ 1.73.
        /// </summary>
        public void Set_RechteckQuerschnitt()
        {
            QuerschnittsID = 1;
            this.A = this.b * this.h;
            this.A_n = this.A;

            this.Wy_o = (Single)(this.b * Math.Pow(this.h, 2) / 6);
            this.Wy_u = this.Wy_o;
            this.Wz_l = (Single)(Math.Pow(this.b, 2) * this.h / 6);
            this.Wz_r = this.Wz_l;

            this.Wy_n_o = this.Wy_o;
            this.Wy_n_u = this.Wy_u;
            this.Wz_n_l = this.Wz_l;
            this.Wz_n_r = this.Wz_r;
            // Wtor and Itor are not computed here, so Wtor_n and Itor_n take whatever those fields
            // already hold.
            this.Wtor_n = this.Wtor;

            this.Iy = (Single)(this.b * Math.Pow(this.h, 3) / 12);
            this.Iz = (Single)(Math.Pow(this.b, 3) * this.h / 12);

            this.Iy_n = this.Iy;
            this.Iz_n = this.Iz;
            this.Itor_n = this.Itor;

            // Static moment of the half of the section above the y axis: area b·h/2 times lever
            // arm h/4.
            this.Sy_o = (Single)(this.b * Math.Pow(this.h / 2, 2) / 2);
            this.Sy_u = this.Sy_o;
            this.Sz_l = (Single)(this.h * Math.Pow(this.b / 2, 2) / 2);
            this.Sz_r = this.Sz_l;

            this.Sy_o_n = this.Sy_o;
            this.Sy_u_n = this.Sy_u;
            this.Sz_l_n = this.Sz_l;
            this.Sz_r_n = this.Sz_r;

            this.i_y = (Single)Math.Sqrt(this.Iy / this.A);
            this.i_z = (Single)Math.Sqrt(this.Iz / this.A);

            this.zS_UK = this.h / 2;

            b_TAU = b;
            h_TAU = h;
        }

        public void Set_HalbKreisQuerschnitt(Single _R)
        {
            b = 2 * _R;
            h = _R;
            Set_HalbKreisQuerschnitt();
        }

        /// <summary>
        /// Uses b as the diameter for all values and h only for the centroid and TAU values, so h
        /// must equal b/2 (as the overload sets it) for the results to match.
        /// </summary>
        public void Set_HalbKreisQuerschnitt()
        {
            QuerschnittsID = 10;
            this.A = (Single)(Math.PI * Math.Pow(b / 2, 2) / 2);
            this.A_n = A;

            this.Wy_o = (Single)(0.191 * Math.Pow(b / 2, 3));
            this.Wy_u = (Single)(0.259 * Math.Pow(b / 2, 3));
            this.Wz_l = (Single)((Math.PI * Math.Pow(b / 2, 3)) / 8);
            this.Wz_r = (Single)((Math.PI * Math.Pow(b / 2, 3)) / 8);
            this.Wtor = (Single)0.0;

            this.Wy_n_o = this.Wy_o;
            this.Wy_n_u = this.Wy_u;
            this.Wz_n_l = this.Wz_l;
            this.Wz_n_r = this.Wz_r;
            this.Wtor_n = this.Wtor;

            this.Iy = (Single)(0.11 * Math.Pow(b / 2, 4));
            this.Iz = (Single)(Math.PI * Math.Pow(b / 2, 4) / 8);
            this.Itor = (Single)0.0;

            this.Iy_n = this.Iy;
            this.Iz_n = this.Iz;
            this.Itor_n = this.Itor;

            this.i_y = (Single)Math.Sqrt(this.Iy / this.A);
            this.i_z = (Single)Math.Sqrt(this.Iz / this.A);

            this.zS_UK = (Single)(0.424 * this.h);
            // With h as the radius, this is the length of the circle's chord at distance zS_UK
            // from the center, i.e. the section width at the centroid.
            b_TAU = (Single)(2 * Math.Sqrt(Math.Pow(this.h, 2) - Math.Pow(this.zS_UK, 2)));
            this.h_TAU = this.h / 2;
        }
    }
}
