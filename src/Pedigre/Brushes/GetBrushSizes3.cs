/*
 * Supplies one fixed page layout through IBrushModel. Every member returns hard-coded values, so
 * nothing is stored or computed and the members can be called in any order. Rectangle methods
 * return BrushModel objects whose colorx, colory, colorw and colorh give position and size.
 * Boolean properties turn page elements on or off, and the Font and Color properties give text
 * styling. GetErkek1 and GetDisi1 each place fifteen rectangles in four columns. YatayCizgiler
 * returns two-point segments placed around those columns, and GetColors returns bare positions
 * near the rectangle tops.
 */
namespace Pedigre.Brushes
{
    using System.Collections.Generic;
    using System.Drawing;
    using Pedigre.Models;
    /// <summary>
    /// The class has no fields and no constructor, so an instance carries no state and can be read
    /// repeatedly or shared. Each call builds new objects, so a caller can change what it gets back
    /// without affecting later calls.
    /// </summary>
    public class GetBrushSizes3 : IBrushModel
    {
        public bool BaslikBold { get { return false; } }

        /// <summary>
        /// The rectangle runs from x 39 to 180 and y 489 to 501. That puts it inside GetBirinci1's
        /// area (x 25.3 to 210.2, y 442 to 765.8), even though WritePhone reports false for this
        /// layout.
        /// </summary>
        public BrushModel GetPhone()
        {
            return new BrushModel() { colorx = 39, colory = 489, colorw = 141, colorh = 12 };
        }

        /// <summary>
        /// Each read creates a new Font, which holds GDI+ resources, so the caller owns the
        /// returned instance and is responsible for disposing it.
        /// </summary>
        public Font sahipfont
        {
            get { return new Font("Courier New", 9, FontStyle.Bold); }
        }
        public bool NotCenter
        {
            get { return false; }
        }
        public bool WritePhone { get { return false; } }

        public bool KullaniciAdiOrtala
        {
            get { return false; }
        }

        public Color sahipcolor
        {
            get { return Color.Black; }
        }

        public bool KullaniciAdiYaz
        {
            get { return true; }
        }
        /// <summary>
        /// GetWeb's row (y 116.8 to 134.1) falls inside GetAdres's vertical span (y 71.6 to 168.6),
        /// and the two rectangles overlap horizontally.
        /// </summary>
        public bool AdresWebBirlikte { get { return true; } }

        public bool Rounded
        {
            get { return false; }
        }
        public bool DrawBorder { get { return true; } }

        public bool BirinciYaz
        {
            get { return true; }
        }
        public bool AciklamaAyriYaz { get { return false; } }

        /// <summary>
        /// This method and the other empty-list getters return a fresh empty list on every call. A
        /// caller looping over the result draws or reads nothing for that group.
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
        /// GetBirinci3 and GetBirinci2 set no coordinates, so every field keeps whatever
        /// BrushModel's own constructor or initializers leave.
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

        public BrushModel GetMarka()
        {
            // The rectangle spans y 1143 to 1162, which is below every rectangle in the first two
            // columns. The lowest of those ends at 1017, from GetDisi1's second-column entry at
            // 824 plus 193.
            return new BrushModel() { colorx = 119, colory = 1143, colorw = 197, colorh = 19 };
        }

        public float BaslikBosluk
        {
            get { return 25; }
        }

        public bool KusMarkasiYaz
        {
            get { return true; }
        }

        public bool AdresCenter
        {
            get { return false; }
        }

        public bool BirinciBorder
        {
            get { return true; }
        }

        public bool BirinciCenter
        {
            get { return true; }
        }

        public bool BaslikCenter
        {
            get { return true; }
        }

        public bool WriteWeb
        {
            get { return false; }
        }

        public bool AdresYaz
        {
            get { return true; }
        }

        public bool WriteMail
        {
            get { return false; }
        }

        public bool WriteBirinciNot
        {
            get { return true; }
        }

        public bool ProfilEkle
        {
            get { return false; }
        }

        public Color KusMarkasiColor
        {
            get { return Color.Black; }
        }

        public Color BasliklarColor
        {
            get { return Color.White; }
        }

        public Color BirinciRenk
        {
            get { return Color.White; }
        }

        public bool ColorBirinci
        {
            get { return false; }
        }

        public bool BaslikArkaBoya
        {
            get { return true; }
        }

        public Color BaslikArkaBoyaRenk
        {
            // FromHtml parses the hex string on every read. The pairs 00, 85 and AE give red 0,
            // green 133 and blue 174.
            get { return System.Drawing.ColorTranslator.FromHtml("#0085AE"); }
        }

        public BrushModel GetAdres()
        {
            // This rectangle has the same x and width as GetKullaniciAdi. It starts at y 71.6,
            // just below GetKullaniciAdi's bottom edge at 49.5 + 18.1 = 67.6.
            return new BrushModel() { colorx = 24.2f, colory = 71.6f, colorw = 169, colorh = 97 };
        }

        public BrushModel GetWeb()
        {
            return new BrushModel() { colorx = 27.7f, colory = 116.8f, colorw = 176.9f, colorh = 17.3f };
        }

        public BrushModel GetMail()
        {
            // The rectangle matches GetWeb's y, width and height and is shifted right by 614.7 -
            // 27.7 = 587, so the two rectangles form one row.
            return new BrushModel() { colorx = 614.7f, colory = 116.8f, colorw = 176.9f, colorh = 17.3f };
        }

        public BrushModel GetKusMarkasi()
        {
            // The rectangle spans x 233.6 to 591.5 and y 10.4 to 40.5. It ends above the first
            // fourth-column rectangle of GetErkek1, which starts at y 56.2.
            return new BrushModel() { colorx = 233.6f, colory = 10.4f, colorw = 357.9f, colorh = 30.1f };
        }

        public BrushModel GetKullaniciAdi()
        {
            return new BrushModel() { colorx = 24.2f, colory = 49.5f, colorw = 169, colorh = 18.1f };
        }
        public BrushModel GetBirinci1()
        {
            // This rectangle shares x and width with the first entry of both GetErkek1 and
            // GetDisi1 and sits in the gap between them. GetErkek1's first entry ends at 190 +
            // 242.8 = 432.8, this one runs from 442 to 765.8, and GetDisi1's first entry starts at
            // 772.
            return new BrushModel() { colorx = 25.3f, colory = 442, colorw = 184.9f, colorh = 323.8f };
        }

        public BrushModel GetMark1()
        {

            return new BrushModel() { colorx = 14.7f, colory = 17.4f, colorw = 175.1f, colorh = 241.9f };
        }

        /// <summary>
        /// Entries are ordered column by column and top to bottom: index 0 is column one, 1 and 2
        /// are column two, 3 to 6 are column three, and 7 to 14 are column four. Callers that match
        /// by index depend on this order. Heights shrink as the row count doubles: 242.8, 193.0,
        /// 125.1, 57.6.
        /// </summary>
        public List<BrushModel> GetErkek1()
        {
            var models = new List<BrushModel>();
            BrushModel b = new BrushModel() { colorx = 25.3f, colory = 190.0f, colorw = 184.9f, colorh = 242.8f };
            models.Add(b);

            // Column two starts at x 226.0, which is 15.8 right of column one's right edge at 25.3
            // + 184.9 = 210.2.
            BrushModel c = new BrushModel() { colorx = 226.0f, colory = 188.4f, colorw = 183.6f, colorh = 193.0f };
            models.Add(c);
            BrushModel c1 = new BrushModel() { colorx = 226.0f, colory = 616.0f, colorw = 183.6f, colorh = 193.0f };
            models.Add(c1);

            // Column three starts at x 426.8. Its right edge is 611.8, just left of column four at
            // 629.2.
            BrushModel d = new BrushModel() { colorx = 426.8f, colory = 55.6f, colorw = 185, colorh = 125.1f };
            models.Add(d);
            BrushModel d1 = new BrushModel() { colorx = 426.8f, colory = 335.5f, colorw = 185, colorh = 125.1f };
            models.Add(d1);
            BrushModel d2 = new BrushModel() { colorx = 426.8f, colory = 616.1f, colorw = 185, colorh = 125.1f };
            models.Add(d2);
            BrushModel d3 = new BrushModel() { colorx = 426.8f, colory = 894.7f, colorw = 185, colorh = 125.1f };
            models.Add(d3);

            // The fourth column holds eight rectangles, beginning with e. Their tops step down by
            // roughly 134 to 147 units.
            BrushModel e = new BrushModel() { colorx = 629.2f, colory = 56.2f, colorw = 185, colorh = 57.6f };
            models.Add(e);
            BrushModel f = new BrushModel() { colorx = 629.2f, colory = 190.5f, colorw = 185, colorh = 57.6f };
            models.Add(f);
            BrushModel f1 = new BrushModel() { colorx = 629.2f, colory = 336.8f, colorw = 185, colorh = 57.6f };
            models.Add(f1);
            BrushModel f2 = new BrushModel() { colorx = 629.2f, colory = 469.0f, colorw = 185, colorh = 57.6f };
            models.Add(f2);
            BrushModel f3 = new BrushModel() { colorx = 629.2f, colory = 617.4f, colorw = 185, colorh = 57.6f };
            models.Add(f3);
            BrushModel f4 = new BrushModel() { colorx = 629.2f, colory = 751.0f, colorw = 185, colorh = 57.6f };
            models.Add(f4);
            BrushModel f5 = new BrushModel() { colorx = 629.2f, colory = 894.7f, colorw = 185, colorh = 57.6f };
            models.Add(f5);
            BrushModel f6 = new BrushModel() { colorx = 629.2f, colory = 1028.2f, colorw = 185, colorh = 57.6f };
            models.Add(f6);
            return models;
        }

        /// <summary>
        /// The columns, widths and heights are identical to GetErkek1; only the y values differ. In
        /// every column these rectangles fall between GetErkek1's without overlapping. For example,
        /// in column four, 122.3 lies after GetErkek1's entry ending at 56.2 + 57.6 = 113.8 and
        /// before the next one starting at 190.5.
        /// </summary>
        public List<BrushModel> GetDisi1()
        {
            var models = new List<BrushModel>();
            BrushModel b = new BrushModel() { colorx = 25.3f, colory = 772, colorw = 184.9f, colorh = 242.8f };
            models.Add(b);

            BrushModel c = new BrushModel() { colorx = 226.0f, colory = 399.4f, colorw = 183.6f, colorh = 193.0f };
            models.Add(c);
            BrushModel c1 = new BrushModel() { colorx = 226.0f, colory = 824f, colorw = 183.6f, colorh = 193.0f };
            models.Add(c1);

            BrushModel d = new BrushModel() { colorx = 426.8f, colory = 191.1f, colorw = 185, colorh = 125.1f };
            models.Add(d);
            BrushModel d1 = new BrushModel() { colorx = 426.8f, colory = 468.4f, colorw = 185, colorh = 125.1f };
            models.Add(d1);
            BrushModel d2 = new BrushModel() { colorx = 426.8f, colory = 751f, colorw = 185, colorh = 125.1f };
            models.Add(d2);
            BrushModel d3 = new BrushModel() { colorx = 426.8f, colory = 1026.2f, colorw = 185, colorh = 125.1f };
            models.Add(d3);


            BrushModel e = new BrushModel() { colorx = 629.2f, colory = 122.3f, colorw = 185, colorh = 57.6f };
            models.Add(e);
            BrushModel f = new BrushModel() { colorx = 629.2f, colory = 255.9f, colorw = 185, colorh = 57.6f };
            models.Add(f);
            BrushModel f1 = new BrushModel() { colorx = 629.2f, colory = 399.6f, colorw = 185, colorh = 57.6f };
            models.Add(f1);
            BrushModel f2 = new BrushModel() { colorx = 629.2f, colory = 535.1f, colorw = 185, colorh = 57.6f };
            models.Add(f2);
            BrushModel f3 = new BrushModel() { colorx = 629.2f, colory = 682.9f, colorw = 185, colorh = 57.6f };
            models.Add(f3);
            BrushModel f4 = new BrushModel() { colorx = 629.2f, colory = 817.1f, colorw = 185, colorh = 57.6f };
            models.Add(f4);
            BrushModel f5 = new BrushModel() { colorx = 629.2f, colory = 961.4f, colorw = 185, colorh = 57.6f };
            models.Add(f5);
            BrushModel f6 = new BrushModel() { colorx = 629.2f, colory = 1093.6f, colorw = 185, colorh = 57.6f };
            models.Add(f6);
            return models;
        }

        /// <summary>
        /// Each array holds exactly two integer points forming one straight segment. Both
        /// horizontal and vertical segments appear. Most come in threes: a short horizontal stub, a
        /// vertical run down from it, and a stub at the bottom.
        /// </summary>
        public List<Point[]> YatayCizgiler()
        {
            List<Point[]> list = new List<Point[]>();
            // This is the only segment inside column one. It is vertical at x 114 and runs from y
            // 429 to 781, crossing GetBirinci1's rectangle. It reaches from just above the bottom
            // of GetErkek1's first entry (432.8) to past the top of GetDisi1's first entry (772).
            list.Add(new System.Drawing.Point[] { new System.Drawing.Point(114, 429), new System.Drawing.Point(114, 781) });


            // The stubs span x 205 to 233, across the gap between column one's right edge (210.2)
            // and column two (226). The vertical run sits at x 217 inside that gap.
            list.Add(new System.Drawing.Point[] { new System.Drawing.Point(205, 228), new System.Drawing.Point(233, 228) });
            list.Add(new System.Drawing.Point[] { new System.Drawing.Point(217, 228), new System.Drawing.Point(217, 432) });
            list.Add(new System.Drawing.Point[] { new System.Drawing.Point(217, 432), new System.Drawing.Point(232, 432) });

            list.Add(new System.Drawing.Point[] { new System.Drawing.Point(217, 662), new System.Drawing.Point(233, 662) });
            list.Add(new System.Drawing.Point[] { new System.Drawing.Point(217, 662), new System.Drawing.Point(217, 867) });
            list.Add(new System.Drawing.Point[] { new System.Drawing.Point(206, 867), new System.Drawing.Point(232, 867) });

            list.Add(new System.Drawing.Point[] { new System.Drawing.Point(419, 92), new System.Drawing.Point(430, 92) });
            list.Add(new System.Drawing.Point[] { new System.Drawing.Point(419, 92), new System.Drawing.Point(419, 227) });
            list.Add(new System.Drawing.Point[] { new System.Drawing.Point(404, 227), new System.Drawing.Point(435, 227) });

            list.Add(new System.Drawing.Point[] { new System.Drawing.Point(419, 370), new System.Drawing.Point(430, 370) });
            list.Add(new System.Drawing.Point[] { new System.Drawing.Point(419, 370), new System.Drawing.Point(419, 505) });
            list.Add(new System.Drawing.Point[] { new System.Drawing.Point(404, 505), new System.Drawing.Point(435, 505) });

            // This group has four segments. An extra stub at y 721, from x 408 to 420, meets the
            // vertical run between y 656 and 789.
            list.Add(new System.Drawing.Point[] { new System.Drawing.Point(420, 656), new System.Drawing.Point(435, 656) });
            list.Add(new System.Drawing.Point[] { new System.Drawing.Point(420, 656), new System.Drawing.Point(420, 789) });
            list.Add(new System.Drawing.Point[] { new System.Drawing.Point(408, 721), new System.Drawing.Point(420, 721) });
            list.Add(new System.Drawing.Point[] { new System.Drawing.Point(420, 789), new System.Drawing.Point(432, 789) });


            list.Add(new System.Drawing.Point[] { new System.Drawing.Point(409, 935), new System.Drawing.Point(435, 935) });
            list.Add(new System.Drawing.Point[] { new System.Drawing.Point(420, 935), new System.Drawing.Point(420, 1071) });
            list.Add(new System.Drawing.Point[] { new System.Drawing.Point(420, 1071), new System.Drawing.Point(434, 1071) });


            // The eight brackets in the gap between columns three and four (x 611.8 to 629.2)
            // repeat every 137 units: 87, 224, 361 and so on up to 1046. Each runs 71 units down,
            // for example from 87 to 158.
            list.Add(new System.Drawing.Point[] { new System.Drawing.Point(610, 87), new System.Drawing.Point(631, 87) });
            list.Add(new System.Drawing.Point[] { new System.Drawing.Point(621, 87), new System.Drawing.Point(621, 158) });
            list.Add(new System.Drawing.Point[] { new System.Drawing.Point(621, 158), new System.Drawing.Point(631, 158) });

            list.Add(new System.Drawing.Point[] { new System.Drawing.Point(610, 224), new System.Drawing.Point(631, 224) });
            list.Add(new System.Drawing.Point[] { new System.Drawing.Point(621, 224), new System.Drawing.Point(621, 295) });
            list.Add(new System.Drawing.Point[] { new System.Drawing.Point(621, 295), new System.Drawing.Point(631, 295) });

            list.Add(new System.Drawing.Point[] { new System.Drawing.Point(610, 361), new System.Drawing.Point(631, 361) });
            list.Add(new System.Drawing.Point[] { new System.Drawing.Point(621, 361), new System.Drawing.Point(621, 432) });
            list.Add(new System.Drawing.Point[] { new System.Drawing.Point(621, 432), new System.Drawing.Point(631, 432) });


            list.Add(new System.Drawing.Point[] { new System.Drawing.Point(610, 498), new System.Drawing.Point(631, 498) });
            list.Add(new System.Drawing.Point[] { new System.Drawing.Point(621, 498), new System.Drawing.Point(621, 569) });
            list.Add(new System.Drawing.Point[] { new System.Drawing.Point(621, 569), new System.Drawing.Point(631, 569) });

            list.Add(new System.Drawing.Point[] { new System.Drawing.Point(610, 635), new System.Drawing.Point(631, 635) });
            list.Add(new System.Drawing.Point[] { new System.Drawing.Point(621, 635), new System.Drawing.Point(621, 706) });
            list.Add(new System.Drawing.Point[] { new System.Drawing.Point(621, 706), new System.Drawing.Point(631, 706) });

            list.Add(new System.Drawing.Point[] { new System.Drawing.Point(610, 772), new System.Drawing.Point(631, 772) });
            list.Add(new System.Drawing.Point[] { new System.Drawing.Point(621, 772), new System.Drawing.Point(621, 843) });
            list.Add(new System.Drawing.Point[] { new System.Drawing.Point(621, 843), new System.Drawing.Point(631, 843) });

            list.Add(new System.Drawing.Point[] { new System.Drawing.Point(610, 909), new System.Drawing.Point(631, 909) });
            list.Add(new System.Drawing.Point[] { new System.Drawing.Point(621, 909), new System.Drawing.Point(621, 980) });
            list.Add(new System.Drawing.Point[] { new System.Drawing.Point(621, 980), new System.Drawing.Point(631, 980) });

            list.Add(new System.Drawing.Point[] { new System.Drawing.Point(610, 1046), new System.Drawing.Point(631, 1046) });
            list.Add(new System.Drawing.Point[] { new System.Drawing.Point(621, 1046), new System.Drawing.Point(621, 1117) });
            list.Add(new System.Drawing.Point[] { new System.Drawing.Point(621, 1117), new System.Drawing.Point(631, 1117) });
            return list;
        }

        /// <summary>
        /// Only colorx and colory are set, so width and height keep BrushModel's defaults. The x
        /// values 192, 390, 592 and 795 sit 18.2, 19.6, 19.8 and 19.2 left of the right edges of
        /// columns one to four (210.2, 409.6, 611.8, 814.2).
        /// </summary>
        public List<BrushModel> GetColors()
        {
            var models = new List<BrushModel>();
            // The first three entries are not sorted by y. The value 443 is one below
            // GetBirinci1's top at 442, while 192 and 775 are near the tops of the first entries
            // of GetErkek1 (190) and GetDisi1 (772).
            BrushModel c = new BrushModel() { colorx = 192, colory = 443.0f };
            models.Add(c);
            BrushModel c1 = new BrushModel() { colorx = 192, colory = 192f };
            models.Add(c1);
            BrushModel c2 = new BrushModel() { colorx = 192, colory = 775f };
            models.Add(c2);


            // These y values alternate between GetErkek1 and GetDisi1 second-column tops. For
            // example, 189.8 matches 188.4 and 402 matches 399.4, each a couple of units lower.
            BrushModel b = new BrushModel() { colorx = 390, colory = 189.8f };
            models.Add(b);
            BrushModel b1 = new BrushModel() { colorx = 390, colory = 402f };
            models.Add(b1);
            BrushModel b2 = new BrushModel() { colorx = 390, colory = 616.8f };
            models.Add(b2);
            BrushModel b3 = new BrushModel() { colorx = 390, colory = 825.7f };
            models.Add(b3);




            // Although x 592 lies inside column three, these nine y values follow GetErkek1's
            // column-four tops. For example, 58.4 matches 56.2 and 192.6 matches 190.5.
            BrushModel d = new BrushModel() { colorx = 592, colory = 58.4f };
            models.Add(d);

            BrushModel c3 = new BrushModel() { colorx = 592, colory = 192.6f };
            models.Add(c3);
            BrushModel c4 = new BrushModel() { colorx = 592, colory = 338.5f };
            models.Add(c4);
            BrushModel c5 = new BrushModel() { colorx = 592, colory = 470.2f };
            models.Add(c5);
            BrushModel c6 = new BrushModel() { colorx = 592, colory = 618.0f };
            models.Add(c6);
            BrushModel c7 = new BrushModel() { colorx = 592, colory = 752.7f };
            models.Add(c7);
            BrushModel c8 = new BrushModel() { colorx = 592, colory = 895.9f };
            models.Add(c8);
            BrushModel c9 = new BrushModel() { colorx = 592, colory = 1030.1f };
            models.Add(c9);

            // These seventeen points alternate between GetErkek1 and GetDisi1 column-four tops.
            // For example, 57.5 matches 56.2, 123.9 matches 122.3 and 191.7 matches 190.5.
            BrushModel d1 = new BrushModel() { colorx = 795, colory = 57.5f };
            models.Add(d1);

            BrushModel c10 = new BrushModel() { colorx = 795, colory = 123.9f };
            models.Add(c10);
            BrushModel c11 = new BrushModel() { colorx = 795, colory = 191.7f };
            models.Add(c11);
            BrushModel c12 = new BrushModel() { colorx = 795, colory = 257.2f };
            models.Add(c12);
            BrushModel c13 = new BrushModel() { colorx = 795, colory = 339.4f };
            models.Add(c13);
            BrushModel c14 = new BrushModel() { colorx = 795, colory = 401.2f };
            models.Add(c14);
            BrushModel c15 = new BrushModel() { colorx = 795, colory = 470.2f };
            models.Add(c15);
            BrushModel c16 = new BrushModel() { colorx = 795, colory = 537.7f };
            models.Add(c16);
            BrushModel c17 = new BrushModel() { colorx = 795, colory = 619.6f };
            models.Add(c17);
            BrushModel c18 = new BrushModel() { colorx = 795, colory = 686.2f };
            models.Add(c18);
            BrushModel c19 = new BrushModel() { colorx = 795, colory = 751.9f };
            models.Add(c19);
            BrushModel c20 = new BrushModel() { colorx = 795, colory = 818.1f };
            models.Add(c20);
            BrushModel c21 = new BrushModel() { colorx = 795, colory = 896.5f };
            models.Add(c21);
            BrushModel c22 = new BrushModel() { colorx = 795, colory = 963.1f };
            models.Add(c22);
            BrushModel c23 = new BrushModel() { colorx = 795, colory = 1030.4f };
            models.Add(c23);
            BrushModel c24 = new BrushModel() { colorx = 795, colory = 1096.2f };
            models.Add(c24);


            // The list holds 3 + 4 + 9 + 17 = 33 positions in the order added above.
            return models;

        }
    }
}
