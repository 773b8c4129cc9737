/*
 * Supplies one fixed page layout through IBrushModel: a font, colours, constant on/off flags,
 * rectangles stored as BrushModel colorx/colory/colorw/colorh values, and horizontal line
 * segments. Nothing is stored in fields; every getter builds and returns a new object on each
 * call, so callers can change a returned model or list without affecting later calls. The
 * coordinates fit together: the header and footer text boxes sit in bands between pairs of lines
 * from YatayCizgiler, and each GetColors point lies inside a box from GetBirinci1, GetErkek1 or
 * GetDisi1.
 */
using Pedigre.Models;
using System.Collections.Generic;
using System.Drawing;

namespace Pedigre.Brushes
{
    public class GetBrushSizes7c : IBrushModel
    {
        /// <summary>
        /// Each read allocates a new Font, which is IDisposable, so every caller gets its own GDI
        /// object to dispose rather than a shared one.
        /// </summary>
        public Font sahipfont
        {
            get
            {
                return new Font("Courier New", 9, FontStyle.Bold);
            }
        }
        public Color sahipcolor
        {
            get
            {
                return Color.Black;
            }
        }
        /// <summary>
        /// Like the other bool properties in this class, this is a constant, so the layout cannot
        /// be switched at run time through this instance.
        /// </summary>
        public bool NotCenter
        {
            get
            {
                return true;
            }
        }
        public bool BaslikBold
        {
            get
            {
                return true;
            }
        }
        public bool KullaniciAdiOrtala
        {
            get
            {
                return false;
            }
        }
        public bool AdresWebBirlikte
        {
            get
            {
                return false;
            }
        }


        public bool DrawBorder
        {
            get
            {
                return true;
            }
        }
        public bool BirinciYaz
        {
            get
            {
                return true;
            }
        }

        public bool Rounded
        {
            get
            {
                return true;
            }
        }
        public bool AciklamaAyriYaz
        {
            get
            {
                return false;
            }
        }
        /// <summary>
        /// Returns an empty list, so a caller that loops over it draws nothing for this set in this
        /// layout; GetErkek3, GetDisi2 and GetDisi3 behave the same way.
        /// </summary>
        public List<BrushModel> GetErkek2()
        {
            return new List<BrushModel>();
        }
        public List<BrushModel> GetErkek3()
        {
            return new List<BrushModel>();
        }
        public List<BrushModel> GetDisi3()
        {
            return new List<BrushModel>();
        }
        /// <summary>
        /// Returns a BrushModel with none of its fields set here, so its position and size are
        /// whatever BrushModel defaults to.
        /// </summary>
        public BrushModel GetBirinci3()
        {
            return new BrushModel();
        }
        public BrushModel GetBirinci2()
        {
            return new BrushModel();
        }
        public List<BrushModel> GetDisi2()
        {
            return new List<BrushModel>();
        }
        /// <summary>
        /// Spans x 594 to 709 and y 469 to 478. It sits right of the GetAdres box, which ends at x
        /// 562, inside the 465 to 505 band between the lower two lines.
        /// </summary>
        public BrushModel GetMarka()
        {
            BrushModel model = new BrushModel();
            model.colorx = 594f;
            model.colory = 469f;
            model.colorw = 115f;
            model.colorh = 9f;
            return model;
        }

        /// <summary>
        /// Fixed spacing value of 15, returned unchanged whatever else the layout holds.
        /// </summary>
        public float BaslikBosluk
        {
            get
            {
                return 15;
            }
        }
        public bool AdresYaz
        {
            get
            {
                return true;
            }
        }
        public bool AdresCenter
        {
            get
            {
                return false;
            }
        }
        public bool BirinciCenter
        {
            get
            {
                return true;
            }
        }
        public bool BaslikCenter
        {
            get
            {
                return true;
            }
        }
        public bool WriteWeb
        {
            get
            {
                return true;
            }
        }
        public bool WriteMail
        {
            get
            {
                return true;
            }
        }
        public bool WritePhone
        {
            get
            {
                return true;
            }
        }
        public bool WriteBirinciNot
        {
            get
            {
                return true;
            }
        }
        public bool ProfilEkle
        {
            get
            {
                return true;
            }
        }

        public bool KusMarkasiYaz
        {
            get
            {
                return true;
            }
        }

        public Color KusMarkasiColor
        {
            get
            {
                return Color.Black;
            }
        }
        public Color BasliklarColor
        {
            get
            {
                return Color.Black;
            }
        }
        /// <summary>
        /// ColorTranslator.FromHtml parses the hex string each time it is read; ColorBirinci below
        /// returns false alongside it.
        /// </summary>
        public Color BirinciRenk
        {
            get
            {
                return ColorTranslator.FromHtml("#CDFFCC");
            }
        }
        public bool ColorBirinci
        {
            get
            {
                return false;
            }
        }
        public bool BaslikArkaBoya
        {
            get
            {
                return false;
            }
        }
        /// <summary>
        /// Parsed on every read like BirinciRenk; BaslikArkaBoya above returns false in this
        /// layout.
        /// </summary>
        public Color BaslikArkaBoyaRenk
        {
            get
            {
                return ColorTranslator.FromHtml("#FFFF01");
            }
        }
        public bool BirinciBorder
        {
            get
            {
                return true;
            }
        }
        /// <summary>
        /// Spans x 39 to 562 and y 468 to 483, just under the line at y 465.
        /// </summary>
        public BrushModel GetAdres()
        {
            BrushModel model = new BrushModel();
            model.colorx = 39f;
            model.colory = 468f;
            model.colorw = 523f;
            model.colorh = 15f;
            return model;
        }
        /// <summary>
        /// Phone, web and mail share y 489, height 12 and width 129.5, forming one row that ends at
        /// y 501, above the line at 505. Ordered by x they run web 38.6, mail 178.2, phone 321.6,
        /// with gaps of about 10.1 and 13.9 between them.
        /// </summary>
        public BrushModel GetPhone()
        {
            BrushModel model = new BrushModel();
            model.colorx = 321.6f;
            model.colory = 489f;
            model.colorw = 129.5f;
            model.colorh = 12f;
            return model;
        }
        public BrushModel GetWeb()
        {
            BrushModel model = new BrushModel();
            model.colorx = 38.6f;
            model.colory = 489f;
            model.colorw = 129.5f;
            model.colorh = 12f;
            return model;

        }

        public BrushModel GetMail()
        {
            BrushModel model = new BrushModel();
            model.colorx = 178.2f;
            model.colory = 489f;
            model.colorw = 129.5f;
            model.colorh = 12f;
            return model;

        }

        /// <summary>
        /// Spans y 40 to 64, inside the band between the top lines at y 25 and 75.
        /// </summary>
        public BrushModel GetKusMarkasi()
        {
            BrushModel model = new BrushModel();
            model.colorx = 203f;
            model.colory = 40f;
            model.colorw = 342f;
            model.colorh = 24f;
            return model;
        }

        public bool KullaniciAdiYaz
        {
            get
            {
                return false;
            }
        }

        /// <summary>
        /// Spans y 18 to 77, so it crosses both top lines at 25 and 75; KullaniciAdiYaz above
        /// returns false in this layout.
        /// </summary>
        public BrushModel GetKullaniciAdi()
        {
            BrushModel model = new BrushModel();
            model.colorx = 253f;
            model.colory = 18f;
            model.colorw = 319f;
            model.colorh = 59f;
            return model;
        }



        /// <summary>
        /// Same 178 by 83 size as the larger GetErkek1 and GetDisi1 boxes, placed at x 39 in the
        /// column left of them.
        /// </summary>
        public BrushModel GetBirinci1()
        {
            BrushModel model = new BrushModel();
            model.colorx = 39f;
            model.colory = 228f;
            model.colorw = 178f;
            model.colorh = 83f;
            return model;
        }
        /// <summary>
        /// Spans y 85 to 201, ending above the GetBirinci1 box, which starts at y 228.
        /// </summary>
        public BrushModel GetMark1()
        {
            BrushModel model = new BrushModel();
            model.colorx = 38f;
            model.colory = 85f;
            model.colorw = 103f;
            model.colorh = 116f;
            return model;
        }
        /// <summary>
        /// Seven boxes in three columns: one 178 by 83 at x 156, two 178 by 83 at x 345, and four
        /// shorter 178 by 37.6 boxes at x 531. The list order is the order the boxes are added.
        /// </summary>
        public List<BrushModel> GetErkek1()
        {
            List<BrushModel> brushModels = new List<BrushModel>();

            BrushModel model = new BrushModel();
            model.colorx = 156f;
            model.colory = 138f;
            model.colorw = 178f;
            model.colorh = 83f;
            brushModels.Add(model);

            BrushModel m2 = new BrushModel();
            m2.colorx = 345f;
            m2.colory = 86f;
            m2.colorw = 178f;
            m2.colorh = 83f;
            brushModels.Add(m2);

            BrushModel m3 = new BrushModel();
            m3.colorx = 345f;
            m3.colory = 275f;
            m3.colorw = 178f;
            m3.colorh = 83f;
            brushModels.Add(m3);

            // The four x 531 boxes step down by about 95.6 to 96.3 (86, 181.6, 277.2, 373.5). Each
            // leaves a gap that the matching GetDisi1 box fills.
            BrushModel m4 = new BrushModel();
            m4.colorx = 531f;
            m4.colory = 86f;
            m4.colorw = 178f;
            m4.colorh = 37.6f;
            brushModels.Add(m4);

            BrushModel m5 = new BrushModel();
            m5.colorx = 531f;
            m5.colory = 181.6f;
            m5.colorw = 178f;
            m5.colorh = 37.6f;
            brushModels.Add(m5);

            BrushModel m6 = new BrushModel();
            m6.colorx = 531f;
            m6.colory = 277.2f;
            m6.colorw = 178f;
            m6.colorh = 37.6f;
            brushModels.Add(m6);

            BrushModel m7 = new BrushModel();
            m7.colorx = 531;
            m7.colory = 373.5f;
            m7.colorw = 178;
            m7.colorh = 37.6f;
            brushModels.Add(m7);

            return brushModels;
        }
        /// <summary>
        /// Mirrors GetErkek1 box for box, with the same x, width and height, but lower y values so
        /// the two lists interleave on the page: the x 156 box moves from y 138 to 317, and the x
        /// 345 boxes move to 182 and 370.
        /// </summary>
        public List<BrushModel> GetDisi1()
        {
            List<BrushModel> brushModels = new List<BrushModel>();

            BrushModel model = new BrushModel();
            model.colorx = 156f;
            model.colory = 317f;
            model.colorw = 178f;
            model.colorh = 83f;
            brushModels.Add(model);

            BrushModel m2 = new BrushModel();
            m2.colorx = 345f;
            m2.colory = 182f;
            m2.colorw = 178f;
            m2.colorh = 83f;
            brushModels.Add(m2);

            BrushModel m3 = new BrushModel();
            m3.colorx = 345f;
            m3.colory = 370f;
            m3.colorw = 178f;
            m3.colorh = 83f;
            brushModels.Add(m3);

            // Each x 531 box here starts about 43 below its GetErkek1 counterpart, for example 86
            // plus 37.6 is 123.6, so this box at 129 begins 5.4 below the one above it.
            BrushModel m4 = new BrushModel();
            m4.colorx = 531f;
            m4.colory = 129f;
            m4.colorw = 178f;
            m4.colorh = 37.6f;
            brushModels.Add(m4);

            BrushModel m5 = new BrushModel();
            m5.colorx = 531f;
            m5.colory = 224.7f;
            m5.colorw = 178f;
            m5.colorh = 37.6f;
            brushModels.Add(m5);

            BrushModel m6 = new BrushModel();
            m6.colorx = 531f;
            m6.colory = 320.4f;
            m6.colorw = 178f;
            m6.colorh = 37.6f;
            brushModels.Add(m6);

            BrushModel m7 = new BrushModel();
            m7.colorx = 531;
            m7.colory = 416.7f;
            m7.colorw = 178;
            m7.colorh = 37.6f;
            brushModels.Add(m7);

            return brushModels;
        }

        /// <summary>
        /// Four horizontal segments, all from x 38 to 710, which covers the widest column, 531 plus
        /// 178 is 709. The pairs at y 25 and 75 and at y 465 and 505 bound the header and footer
        /// bands.
        /// </summary>
        public List<Point[]> YatayCizgiler()
        {
            List<Point[]> points = new List<Point[]>();

            points.Add(new Point[2] { new Point(38, 25), new Point(710, 25) });
            points.Add(new Point[2] { new Point(38, 75), new Point(710, 75) });

            points.Add(new Point[2] { new Point(38, 465), new Point(710, 465) });
            points.Add(new Point[2] { new Point(38, 505), new Point(710, 505) });

            return points;
        }

        /// <summary>
        /// Sets only colorx and colory, so width and height stay at BrushModel defaults. There are
        /// 15 points: one for GetBirinci1, then pairs for GetErkek1 and GetDisi1 taken alternately,
        /// Erkek index 0, Disi index 0, Erkek index 1 and so on. Each point is 158.5 (159 for x
        /// 690) right of its box's left edge and 0.3 to 2.1 below its top. Moving a box in those
        /// lists does not move its point here.
        /// </summary>
        public List<BrushModel> GetColors()
        {
            List<BrushModel> brushModels = new List<BrushModel>();

            // Matches GetBirinci1 at (39, 228): 39 plus 158.5 gives 197, and 228 plus 2.2 gives
            // 230.2.
            BrushModel m0 = new BrushModel();
            m0.colorx = 197f;
            m0.colory = 230.2f;

            brushModels.Add(m0);

            // Matches the x 156 boxes: y 140 goes with the GetErkek1 box at 138, and the next
            // point at 317.8 goes with the GetDisi1 box at 317.
            BrushModel m1 = new BrushModel();
            m1.colorx = 314.5f;
            m1.colory = 140;
            brushModels.Add(m1);

            BrushModel m2 = new BrushModel();
            m2.colorx = 314.5f;
            m2.colory = 317.8f;
            brushModels.Add(m2);

            BrushModel m3 = new BrushModel();
            m3.colorx = 503.5F;
            m3.colory = 87f;
            brushModels.Add(m3);

            BrushModel m4 = new BrushModel();
            m4.colorx = 503.5F;
            m4.colory = 183.1f;
            brushModels.Add(m4);

            BrushModel m5 = new BrushModel();
            m5.colorx = 503.5F;
            m5.colory = 276.3f;
            brushModels.Add(m5);

            BrushModel m6 = new BrushModel();
            m6.colorx = 503.5F;
            m6.colory = 371.2f;
            brushModels.Add(m6);


            // The last eight points alternate between GetErkek1 and GetDisi1 boxes at x 531. For
            // example y 87 goes with the Erkek box at 86 and y 130.4 with the Disi box at 129.
            BrushModel m7 = new BrushModel();
            m7.colorx = 690F;
            m7.colory = 87f;
            brushModels.Add(m7);

            BrushModel m8 = new BrushModel();
            m8.colorx = 690F;
            m8.colory = 130.4f;
            brushModels.Add(m8);

            BrushModel m9 = new BrushModel();
            m9.colorx = 690F;
            m9.colory = 183.1f;
            brushModels.Add(m9);

            BrushModel m10 = new BrushModel();
            m10.colorx = 690F;
            m10.colory = 226.3f;
            brushModels.Add(m10);

            BrushModel m11 = new BrushModel();
            m11.colorx = 690F;
            m11.colory = 279.3f;
            brushModels.Add(m11);

            BrushModel m12 = new BrushModel();
            m12.colorx = 690F;
            m12.colory = 321.7f;
            brushModels.Add(m12);

            BrushModel m13 = new BrushModel();
            m13.colorx = 690F;
            m13.colory = 374.8f;
            brushModels.Add(m13);

            BrushModel m14 = new BrushModel();
            m14.colorx = 690F;
            m14.colory = 417.3f;
            brushModels.Add(m14);

            return brushModels;
        }

    }
}
