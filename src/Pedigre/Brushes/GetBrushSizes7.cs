/*
 * Supplies one fixed page layout through IBrushModel as read-only flags and colors, plus methods
 * that return rectangles (colorx, colory, colorw, colorh) or bare points for the regions a
 * renderer fills. Nothing is computed or cached. Every property and method builds its value from
 * literals on each call, so a caller may edit a returned list or model without changing later
 * results. The core is a grid of four box columns at x 56.4, 241.6, 426.8 and 614.7, each 174.2
 * wide. GetErkek1 and GetDisi1 both return that grid. YatayCizgiler gives the rules and the short
 * links across the column gaps, and GetColors gives points placed inside the boxes.
 */
using System.Collections.Generic;
using System.Drawing;
using Pedigre.Models;

namespace Pedigre.Brushes
{
    /// <summary>
    /// All positions are absolute literals. Moving one region means checking its neighbours by
    /// hand, and the layout reaches down to y 1160.8 (GetAdres: 969.6 + 191.2).
    /// </summary>
    public class GetBrushSizes7 : IBrushModel
    {
        /// <summary>
        /// Expression-bodied, so every read creates a new Font. Font is IDisposable, and each
        /// instance belongs to the code that read it.
        /// </summary>
        public Font sahipfont => new Font("Courier New", 9f, FontStyle.Bold);
        public Color sahipcolor => Color.Black;
        public bool NotCenter => false;
        public bool BaslikBold => true;
        public bool KullaniciAdiOrtala => false;
        public bool AdresWebBirlikte => true;
        public bool DrawBorder => true;
        public bool BirinciYaz => true;
        public bool Rounded => true;
        public bool AciklamaAyriYaz => false ;
        /// <summary>
        /// Returns a new empty list, not null, so a caller that iterates it simply gets no boxes.
        /// GetErkek3, GetDisi2 and GetDisi3 behave the same way.
        /// </summary>
        public List<BrushModel> GetErkek2()
        {
            List<BrushModel> models = new List<BrushModel>() { };
            return models;
        }
        public List<BrushModel> GetErkek3()
        {
            List<BrushModel> models = new List<BrushModel>() { };
            return models;
        }
        public List<BrushModel> GetDisi3()
        {
            List<BrushModel> models = new List<BrushModel>() { };
            return models;
        }

        /// <summary>
        /// No coordinates are set here, so the result keeps whatever defaults BrushModel declares.
        /// GetBirinci2 does the same.
        /// </summary>
        public BrushModel GetBirinci3()
        {
            return new BrushModel() { };
        }

        public BrushModel GetBirinci2()
        {
            return new BrushModel() { };
        }
        public List<BrushModel> GetDisi2()
        {
            List<BrushModel> models = new List<BrushModel>() { };
            return models;
        }

        /// <summary>
        /// A thin 115 by 9 strip from x 594 to 709 and y 469 to 478. It sits just above the y 489
        /// row used by GetWeb, GetMail and GetPhone.
        /// </summary>
        public BrushModel GetMarka()
        {
            return new BrushModel() { colorx = 594, colory = 469, colorw = 115, colorh = 9 };
        }
        public float BaslikBosluk => 15f;
        public bool AdresYaz => true;
        public bool AdresCenter => false;
        public bool BirinciCenter => false;
        public bool BaslikCenter => false;
        /// <summary>
        /// WriteWeb, WriteMail and WritePhone are all false in this layout, although GetWeb,
        /// GetMail and GetPhone still return full rectangles.
        /// </summary>
        public bool WriteWeb => false;
        public bool WriteMail => false;
        public bool WritePhone => false;
        public bool WriteBirinciNot => true;
        public bool ProfilEkle => false;
        public bool KusMarkasiYaz => true;
        public Color KusMarkasiColor => Color.Red;
        public Color BasliklarColor => Color.Red;
        public Color BirinciRenk => Color.White;
        public bool ColorBirinci => false;
        public bool BaslikArkaBoya => false;
        /// <summary>
        /// ColorTranslator.FromHtml parses the string on every read and throws if it is changed to
        /// text it cannot parse. BaslikArkaBoya above is false in this layout.
        /// </summary>
        public Color BaslikArkaBoyaRenk => ColorTranslator.FromHtml("#FFFF01");
        public bool BirinciBorder => true;
        /// <summary>
        /// Spans y 969.6 to 1160.8, below the long rule at y 923 and directly under
        /// GetKullaniciAdi, which ends at 966.6. Both use x 58.4 and width 261.7, so their edges
        /// line up.
        /// </summary>
        public BrushModel GetAdres()
        {
            return new BrushModel()
            {
                colorx = 58.4f,
                colory = 969.6f,
                colorw = 261.7f,
                colorh = 191.2f
            };
        }
        /// <summary>
        /// Rightmost of the three 129.5 by 12 cells on the y 489 row. GetWeb ends at 38.6 + 129.5 =
        /// 168.1 and GetMail at 178.2 + 129.5 = 307.7, leaving gaps of 10.1 and 13.9 before the
        /// next cell.
        /// </summary>
        public BrushModel GetPhone()
        {
            return new BrushModel()
            {
                colorx = 321.6f,
                colory = 489,
                colorw = 129.5f,
                colorh = 12
            };
        }
        public BrushModel GetWeb()
        {
            return new BrushModel()
            {
                colorx = 38.6f,
                colory = 489,
                colorw = 129.5f,
                colorh = 12
            };
        }
        /// <summary>
        /// The middle cell of the y 489 row. Its x must stay between 168.1 and 192.1 (321.6 -
        /// 129.5) to avoid overlapping GetWeb or GetPhone.
        /// </summary>
        public BrushModel GetMail()
        {
            return new BrushModel()
            {
                colorx = 178.2f,
                colory = 489,
                colorw = 129.5f,
                colorh = 12
            };
        }

        /// <summary>
        /// Covers x 300 to 755.8 and y 74.9 to 131.9, in the band above the top rule at y 249, to
        /// the right of GetMark1, which ends at x 141.
        /// </summary>
        public BrushModel GetKusMarkasi()
        {
            return new BrushModel() { colorx = 300f, colory = 74.9f, colorw = 455.8f, colorh = 57f };

        }


        public bool KullaniciAdiYaz => true;
        /// <summary>
        /// A 27.8-high strip from y 938.8 to 966.6. It starts 15.8 below the bottom full-width rule
        /// at y 923 and 3 above GetAdres.
        /// </summary>
        public BrushModel GetKullaniciAdi()
        {
            return new BrushModel()
            {
                colorx = 58.4f,
                colory = 938.8f,
                colorw = 261.7f,
                colorh = 27.8f
            };
        }

        /// <summary>
        /// Same 174.2 by 136.1 size as the first-column boxes of GetErkek1 and GetDisi1, but 14.2
        /// further left. It spans y 518.4 to 654.5, between GetErkek1's first box (ending 485.2)
        /// and GetDisi1's first box (starting 684.1). The vertical segment at x 165 in
        /// YatayCizgiler covers the same stretch.
        /// </summary>
        public BrushModel GetBirinci1()
        {
            return new BrushModel
            {
                colorx = 42.2f,
                colory = 518.4f,
                colorw = 174.2f,
                colorh = 136.1f
            };
        }
        /// <summary>
        /// A 103 by 116 box from (38, 85) to (141, 201), in the top band above the rule at y 249.
        /// </summary>
        public BrushModel GetMark1()
        {
            return new BrushModel()
            {
                colorx = 38,
                colory = 85,
                colorw = 103,
                colorh = 116
            };
        }
        /// <summary>
        /// Returns 15 boxes in label order: one in the first column, two in the second, four in the
        /// third and eight in the fourth. As the count doubles, the height drops from 136.1 to 70.5
        /// to 33. GetDisi1 uses the same order, and for each label the same x, width and height,
        /// differing only in y.
        /// </summary>
        public List<BrushModel> GetErkek1()
        {
            List<BrushModel> liste = new List<BrushModel>();


            //3.1

            BrushModel model = new BrushModel()
            {
                colorx = 56.4f,
                colory = 349.1f,
                colorw = 174.2f,
                colorh = 136.1f
            };
            liste.Add(model);
            //2.1
            model = new BrushModel()
            {
                colorx = 241.6f,
                colory = 264.9f,
                colorw = 174.2f,
                colorh = 136.1f
            };
            // The second column starts at x 241.6. Since 56.4 + 174.2 = 230.6, there is an 11-unit
            // gap before it, which the x 226 to 245 ticks in YatayCizgiler cross.
            liste.Add(model);
            //3.2

            model = new BrushModel()
            {
                colorx = 241.6f,
                colory = 604.4f,
                colorw = 174.2f,
                colorh = 136.1f
            };
            liste.Add(model);

            //4.1
            model = new BrushModel()
            {
                colorx = 426.8f,
                colory = 253.4f,
                colorw = 174.2f,
                colorh = 70.5f
            };
            // The third column is at x 426.8. The second column ends at 241.6 + 174.2 = 415.8,
            // again 11 short of it.
            liste.Add(model);


            //4.2
            model = new BrushModel()
            {
                colorx = 426.8f,
                colory = 424.5f,
                colorw = 174.2f,
                colorh = 70.5f
            };
            liste.Add(model);

            //4.3
            model = new BrushModel()
            {
                colorx = 426.8f,
                colory = 591.1f,
                colorw = 174.2f,
                colorh = 70.5f
            };
            liste.Add(model);

            //4.4
            model = new BrushModel()
            {
                colorx = 426.8f,
                colory = 761.4f,
                colorw = 174.2f,
                colorh = 70.5f
            };
            liste.Add(model);
            //5.1
            model = new BrushModel()
            {
                colorx = 614.7f,
                colory = 254.3f,
                colorw = 174.2f,
                colorh = 33f
            };
            // The fourth column is at x 614.7. 426.8 + 174.2 = 601.0 leaves a 13.7 gap, and the
            // right edge at 788.9 stays inside the full-width rules that end at x 796.
            liste.Add(model);

            //5.2
            model = new BrushModel()
            {
                colorx = 614.7f,
                colory = 340.4f,
                colorw = 174.2f,
                colorh = 33f
            };
            liste.Add(model);

            //5.3
            model = new BrushModel()
            {
                colorx = 614.7f,
                colory = 427.3f,
                colorw = 174.2f,
                colorh = 33f
            };
            liste.Add(model);


            //5.4
            model = new BrushModel()
            {
                colorx = 614.7f,
                colory = 512.0f,
                colorw = 174.2f,
                colorh = 33f
            };
            liste.Add(model);


            //5.5
            model = new BrushModel()
            {
                colorx = 614.7f,
                colory = 592.8f,
                colorw = 174.2f,
                colorh = 33f
            };
            liste.Add(model);

            //5.6
            model = new BrushModel()
            {
                colorx = 614.7f,
                colory = 677.5f,
                colorw = 174.2f,
                colorh = 33f
            };
            liste.Add(model);

            //5.7
            model = new BrushModel()
            {
                colorx = 614.7f,
                colory = 763.1f,
                colorw = 174.2f,
                colorh = 33f
            };
            liste.Add(model);


            //5.8
            model = new BrushModel()
            {
                colorx = 614.7f,
                colory = 847.8f,
                colorw = 174.2f,
                colorh = 33f
            };
            liste.Add(model);
            return liste;
        }
        /// <summary>
        /// Same labels, order, x positions and sizes as GetErkek1, with every box lower. The
        /// fourth-column boxes drop by 34.3 (288.6 - 254.3), which puts 5.1 just under GetErkek1's
        /// 5.1 (ending 287.3). The third-column boxes drop by 85 to 86.7.
        /// </summary>
        public List<BrushModel> GetDisi1()
        {
            List<BrushModel> liste = new List<BrushModel>();


            //3.1

            BrushModel model = new BrushModel()
            {
                colorx = 56.4f,
                colory = 684.1f,
                colorw = 174.2f,
                colorh = 136.1f
            };
            // This first-column box starts at 684.1, below GetBirinci1 (ending 654.5). GetErkek1's
            // first-column box at 349.1 sits above GetBirinci1 instead.
            liste.Add(model);
            //2.1
            model = new BrushModel()
            {
                colorx = 241.6f,
                colory = 435.1f,
                colorw = 174.2f,
                colorh = 136.1f
            };
            liste.Add(model);
            //3.2

            model = new BrushModel()
            {
                colorx = 241.6f,
                colory = 772.8f,
                colorw = 174.2f,
                colorh = 136.1f
            };
            liste.Add(model);


            //4.1
            model = new BrushModel()
            {
                colorx = 426.8f,
                colory = 339.4f,
                colorw = 174.2f,
                colorh = 70.5f
            };
            liste.Add(model);


            //4.2
            model = new BrushModel()
            {
                colorx = 426.8f,
                colory = 509.5f,
                colorw = 174.2f,
                colorh = 70.5f
            };
            liste.Add(model);

            //4.3
            model = new BrushModel()
            {
                colorx = 426.8f,
                colory = 677.8f,
                colorw = 174.2f,
                colorh = 70.5f
            };
            liste.Add(model);

            //4.4
            model = new BrushModel()
            {
                colorx = 426.8f,
                colory = 848.0f,
                colorw = 174.2f,
                colorh = 70.5f
            };
            liste.Add(model);
            //5.1
            model = new BrushModel()
            {
                colorx = 614.7f,
                colory = 288.6f,
                colorw = 174.2f,
                colorh = 33f
            };
            liste.Add(model);

            //5.2
            model = new BrushModel()
            {
                colorx = 614.7f,
                colory = 374.7f,
                colorw = 174.2f,
                colorh = 33f
            };
            liste.Add(model);

            //5.3
            model = new BrushModel()
            {
                colorx = 614.7f,
                colory = 461.6f,
                colorw = 174.2f,
                colorh = 33f
            };
            liste.Add(model);


            //5.4
            model = new BrushModel()
            {
                colorx = 614.7f,
                colory = 546.3f,
                colorw = 174.2f,
                colorh = 33f
            };
            liste.Add(model);


            //5.5
            model = new BrushModel()
            {
                colorx = 614.7f,
                colory = 627.1f,
                colorw = 174.2f,
                colorh = 33f
            };
            liste.Add(model);

            //5.6
            model = new BrushModel()
            {
                colorx = 614.7f,
                colory = 711.8f,
                colorw = 174.2f,
                colorh = 33f
            };
            liste.Add(model);

            //5.7
            model = new BrushModel()
            {
                colorx = 614.7f,
                colory = 797.4f,
                colorw = 174.2f,
                colorh = 33f
            };
            liste.Add(model);

            //5.8
            model = new BrushModel()
            {
                colorx = 614.7f,
                colory = 882.2f,
                colorw = 174.2f,
                colorh = 33f
            };
            liste.Add(model);
            return liste;
        }

        /// <summary>
        /// Each entry is a two-point segment in integer coordinates, 27 in all. The first two run
        /// the full width from x 33 to 796 at y 249 and 923. The third keeps x at 165, so it is
        /// vertical, running from y 483 to 689. The remaining 24 are short horizontal ticks across
        /// the gaps between box columns.
        /// </summary>
        public List<Point[]> YatayCizgiler()
        {
            List<Point[]> list = new List<Point[]>();
            list.Add(new Point[] { new Point(33, 249), new Point(796, 249) });
            list.Add(new Point[] { new Point(33, 923), new Point(796, 923) });
            list.Add(new Point[] { new Point(165, 483), new Point(165, 689) });
            #region ERKEK
            // These 4 ticks span x 226 to 245, across the gap from the first column's right edge
            // (230.6) to the second column's left edge (241.6).
            list.Add(new Point[] { new Point(226, 357), new Point(245, 357) });
            list.Add(new Point[] { new Point(226, 444), new Point(245, 444) });

            list.Add(new Point[] { new Point(226, 727), new Point(245, 727) });
            list.Add(new Point[] { new Point(226, 807), new Point(245, 807) });

            // These 8 ticks span x 411 to 428, across the 415.8 to 426.8 gap between the second
            // and third columns.
            list.Add(new Point[] { new Point(411, 289), new Point(428, 289) });
            list.Add(new Point[] { new Point(411, 374), new Point(428, 374) });
            list.Add(new Point[] { new Point(411, 461), new Point(428, 461) });
            list.Add(new Point[] { new Point(411, 545), new Point(428, 545) });

            list.Add(new Point[] { new Point(411, 624), new Point(428, 624) });
            list.Add(new Point[] { new Point(411, 709), new Point(428, 709) });
            list.Add(new Point[] { new Point(411, 795), new Point(428, 795) });
            list.Add(new Point[] { new Point(411, 880), new Point(428, 880) });

            // These 12 ticks span x 598 to 616, across the 601.0 to 614.7 gap before the fourth
            // column.
            list.Add(new Point[] { new Point(598, 271), new Point(616, 271) });
            list.Add(new Point[] { new Point(598, 304), new Point(616, 304) });
            list.Add(new Point[] { new Point(598, 359), new Point(616, 359) });
            list.Add(new Point[] { new Point(598, 444), new Point(616, 444) });

            list.Add(new Point[] { new Point(598, 477), new Point(616, 477) });
            list.Add(new Point[] { new Point(598, 529), new Point(616, 529) });
            list.Add(new Point[] { new Point(598, 607), new Point(616, 607) });
            list.Add(new Point[] { new Point(598, 640), new Point(616, 640) });

            list.Add(new Point[] { new Point(598, 695), new Point(616, 695) });
            list.Add(new Point[] { new Point(598, 780), new Point(616, 780) });
            list.Add(new Point[] { new Point(598, 865), new Point(616, 865) });
            list.Add(new Point[] { new Point(598, 898), new Point(616, 898) });

            #endregion
            return list;
        }

        /// <summary>
        /// Only colorx and colory are set, so width and height keep BrushModel's defaults. Each
        /// point lies just below the top of a box and inside its right edge. For example, 5.1 at
        /// (581.2, 254.8) falls in GetErkek1's 4.1 box (x 426.8 to 601.0, top 253.4), and 5.2 at y
        /// 341 matches GetDisi1's 4.1 top of 339.4.
        /// </summary>
        public List<BrushModel> GetColors()
        {
            List<BrushModel> list = new List<BrushModel>();

            //3.1

            BrushModel model = new BrushModel()
            {
                colorx = 197.4f,
                colory = 518.7f,
            };
            // This first point (197.4, 518.7) falls inside GetBirinci1, which spans x 42.2 to
            // 216.4 with its top at 518.4.
            list.Add(model);

            //2.1
            model = new BrushModel()
            {
                colorx = 212.3f,
                colory = 351.0f,
            };
            list.Add(model);

            //3.2
            model = new BrushModel()
            {
                colorx = 212.3f,
                colory = 687.4f,
            };
            list.Add(model);

            //4.1
            model = new BrushModel()
            {
                colorx = 396.4f,
                colory = 265.4f,
            };
            list.Add(model);

            //4.2
            model = new BrushModel()
            {
                colorx = 396.4f,
                colory = 437.2f,
            };
            list.Add(model);

            //4.3
            model = new BrushModel()
            {
                colorx = 396.4f,
                colory = 605.9f,
            };
            list.Add(model);

            //4.4
            model = new BrushModel()
            {
                colorx = 396.4f,
                colory = 773.6f,
            };
            list.Add(model);

            //5.1
            model = new BrushModel()
            {
                colorx = 581.2f,
                colory = 254.8f,
            };
            list.Add(model);

            //5.2
            model = new BrushModel()
            {
                colorx = 581.2f,
                colory = 341f,
            };
            list.Add(model);

            //5.3
            model = new BrushModel()
            {
                colorx = 581.2f,
                colory = 426.4f,
            };
            list.Add(model);

            //5.4
            model = new BrushModel()
            {
                colorx = 581.2f,
                colory = 511.8f,
            };
            list.Add(model);

            //5.5
            model = new BrushModel()
            {
                colorx = 581.2f,
                colory = 593.2f,
            };
            list.Add(model);

            //5.6
            model = new BrushModel()
            {
                colorx = 581.2f,
                colory = 679.7f,
            };
            list.Add(model);

            //5.7
            model = new BrushModel()
            {
                colorx = 581.2f,
                colory = 763.9f,
            };
            list.Add(model);

            //5.8
            model = new BrushModel()
            {
                colorx = 581.2f,
                colory = 850.7f,
            };
            list.Add(model);

            //6.1
            model = new BrushModel()
            {
                colorx = 770.7f,
                colory = 254.8f,
            };
            // The 16 points 6.1 to 6.16 at x 770.7 lie inside the fourth column (614.7 to 788.9).
            // They alternate between GetErkek1 and GetDisi1 boxes: 6.1 at 254.8 pairs with
            // GetErkek1's 5.1 top of 254.3, and 6.2 at 290.1 with GetDisi1's 5.1 top of 288.6.
            list.Add(model);

            //6.2
            model = new BrushModel()
            {
                colorx = 770.7f,
                colory = 290.1f,
            };
            list.Add(model);

            //6.3
            model = new BrushModel()
            {
                colorx = 770.7f,
                colory = 341.9f,
            };
            list.Add(model);

            //6.4
            model = new BrushModel()
            {
                colorx = 770.7f,
                colory = 376.1f,
            };
            list.Add(model);

            //6.5
            model = new BrushModel()
            {
                colorx = 770.7f,
                colory = 429.3f,
            };
            list.Add(model);

            //6.6
            model = new BrushModel()
            {
                colorx = 770.7f,
                colory = 463.2f,
            };
            list.Add(model);

            //6.7
            model = new BrushModel()
            {
                colorx = 770.7f,
                colory = 514.2f,
            };
            list.Add(model);

            //6.8
            model = new BrushModel()
            {
                colorx = 770.7f,
                colory = 548.4f,
            };
            list.Add(model);

            //6.9
            model = new BrushModel()
            {
                colorx = 770.7f,
                colory = 594.8f,
            };
            list.Add(model);

            //6.10
            model = new BrushModel()
            {
                colorx = 770.7f,
                colory = 630.2f,
            };
            list.Add(model);

            //6.11
            model = new BrushModel()
            {
                colorx = 770.7f,
                colory = 679.5f,
            };
            list.Add(model);

            //6.12
            model = new BrushModel()
            {
                colorx = 770.7f,
                colory = 713.8f,
            };
            list.Add(model);

            //6.13
            model = new BrushModel()
            {
                colorx = 770.7f,
                colory = 766.0f,
            };
            list.Add(model);

            //6.14
            model = new BrushModel()
            {
                colorx = 770.7f,
                colory = 800.0f,
            };
            list.Add(model);

            //6.15
            model = new BrushModel()
            {
                colorx = 770.7f,
                colory = 849.7f,
            };
            list.Add(model);

            //6.16
            model = new BrushModel()
            {
                colorx = 770.7f,
                colory = 884.6f,
            };
            list.Add(model);

            // The list ends with 31 entries: 3 labelled 2.x or 3.x, 4 labelled 4.x, 8 labelled 5.x
            // and 16 labelled 6.x. Each group doubles the one before, like the box counts per
            // column.
            return list;
        }
    }
}
