/*
 * Supplies one fixed page layout through IBrushModel: constant flags, a font and colours, plus
 * rectangles (colorx, colory, colorw, colorh) and line segments, all in one coordinate space.
 * GetErkek1 and GetDisi1 fill the same four columns at x = 19.3, 220.2, 419.8 and 619, with 1, 2,
 * 4 and 8 boxes each, and their boxes alternate down every column. YatayCizgiler links each box in
 * columns two and three to two boxes in the next column, and GetColors gives one point near the
 * top-right corner of each box. Every member builds fresh values on each call and keeps no state,
 * so call order does not matter.
 */
using Pedigre.Models;
using System.Collections.Generic;
using System.Drawing;

namespace Pedigre.Brushes
{
    /// <summary>
    /// All shapes share one origin. The rightmost box edge is 619 + 181.3 = 800.3. The lowest
    /// bottom is GetAdres at 1081.5 + 87.1 = 1168.6, just past GetMarka at 1136 + 30 = 1166.
    /// </summary>
    public class GetBrushSizes8 : IBrushModel
    {
        /// <summary>
        /// Every flag and colour below is an expression-bodied property returning a constant, so
        /// each read gives the same value.
        /// </summary>
        public bool BaslikBold => false;

        public BrushModel GetPhone()
        {
            // Same rectangle as GetWeb. GetMail uses the same row and size, starting at x = 185,
            // which is 5 units right of this box's right edge (39 + 141 = 180).
            return new BrushModel() { colorx = 39f, colory = 489f, colorw = 141f, colorh = 12f };
        }
        /// <summary>
        /// The getter constructs a new Font on every read, so each caller gets its own instance.
        /// </summary>
        public Font sahipfont => new Font("Courier New", 9, FontStyle.Bold);
        public Color sahipcolor => Color.Black;

        public bool NotCenter => false;

        public bool WritePhone => false;

        public bool KullaniciAdiOrtala => false;

        public bool AdresWebBirlikte => true;

        public bool DrawBorder => true;

        public bool BirinciYaz => true;

        public bool Rounded => false;

        public bool AciklamaAyriYaz => false;

        /// <summary>
        /// Returns a new empty list on each call, so a loop over it does no work. GetErkek3,
        /// GetDisi3 and GetDisi2 behave the same way.
        /// </summary>
        public List<BrushModel> GetErkek2()
        {
            return new List<BrushModel>()
            {
            };
        }

        public List<BrushModel> GetErkek3()
        {
            return new List<BrushModel>()
            {
            };
        }

        public List<BrushModel> GetDisi3()
        {
            return new List<BrushModel>()
            {

            };
        }

        /// <summary>
        /// Returns a BrushModel with no fields set, so every coordinate keeps its default.
        /// GetBirinci2 does the same.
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
            return new List<BrushModel>()
            {
            };
        }

        public BrushModel GetMarka()
        {
            // Spans x 229 to 384 along the bottom edge, ending at y = 1166.
            return new BrushModel() { colorx = 229f, colory = 1136f, colorw = 155f, colorh = 30f };
        }

        public float BaslikBosluk => 15f;

        public bool AdresYaz => true;

        public bool AdresCenter => false;

        public bool BirinciCenter => false;

        public bool BaslikCenter => false;

        public bool WriteWeb => false;

        public bool WriteMail => false;

        public bool WriteBirinciNot => true;

        public bool ProfilEkle => false;

        public bool KusMarkasiYaz => true;

        public Color KusMarkasiColor => Color.Red;

        public Color BasliklarColor => Color.Red;

        /// <summary>
        /// ColorTranslator.FromHtml parses the hex string on every read. BaslikArkaBoyaRenk is
        /// built the same way.
        /// </summary>
        public Color BirinciRenk => ColorTranslator.FromHtml("#98CBCC");

        public bool ColorBirinci => false;

        public bool BaslikArkaBoya => false;

        public Color BaslikArkaBoyaRenk => ColorTranslator.FromHtml("#FFFF01");

        public bool BirinciBorder => true;

        public BrushModel GetAdres()
        {
            // Shares x = 19.2 and width 197.8 with GetKullaniciAdi and starts 2 units below that
            // box's bottom (1063 + 16.5 = 1079.5), so the two stack in column one.
            return new BrushModel() { colorx = 19.2f, colory = 1081.5f, colorw = 197.8f, colorh = 87.1f };
        }

        public BrushModel GetWeb()
        {
            return new BrushModel() { colorx = 39f, colory = 489f, colorw = 141f, colorh = 12f };
        }

        public BrushModel GetMail()
        {
            return new BrushModel() { colorx = 185f, colory = 489f, colorw = 141f, colorh = 12f };
        }

        public BrushModel GetKusMarkasi()
        {
            // A strip along the top from y 6.1 to 42.8, above every column box (the highest starts
            // at 53.2), spanning x 200.1 to 625.
            return new BrushModel() { colorx = 200.1f, colory = 6.1f, colorw = 424.9f, colorh = 36.7f };
        }

        public bool KullaniciAdiYaz => true;

        public BrushModel GetKullaniciAdi()
        {
            return new BrushModel() { colorx = 19.2f, colory = 1063f, colorw = 197.8f, colorh = 16.5f };
        }

        public BrushModel GetBirinci1()
        {
            // Fits in column one between GetErkek1[0], which ends at 156.6 + 292.9 = 449.5, and
            // GetDisi1[0], which starts at 767.7. Its bottom is 468.2 + 277.6 = 745.8 and its
            // right edge 196.
            return new BrushModel() { colorx = 16.7f, colory = 468.2f, colorw = 179.3f, colorh = 277.6f };
        }

        public BrushModel GetMark1()
        {
            return new BrushModel() { colorx = 38f, colory = 85f, colorw = 103f, colorh = 116f };
        }

        public List<BrushModel> GetErkek1()
        {
            // Entries go column by column, top to bottom: index 0 is column one, 1–2 column two,
            // 3–6 column three and 7–14 column four. All are 181.3 wide, and the columns sit about
            // 200 apart, leaving roughly an 18-unit gap between them.
            List<BrushModel> menu = new List<BrushModel>();
            BrushModel b45 = new BrushModel() { colorx = 19.3f, colory = 156.6f, colorw = 181.3f, colorh = 292.9f };
            menu.Add(b45);
            BrushModel b5 = new BrushModel() { colorx = 220.2f, colory = 81.7f, colorw = 181.3f, colorh = 215.2f };
            menu.Add(b5);
            BrushModel b6 = new BrushModel() { colorx = 220.2f, colory = 640.6f, colorw = 181.3f, colorh = 215.2f };
            menu.Add(b6);
            BrushModel b7 = new BrushModel() { colorx = 419.8f, colory = 53.9f, colorw = 181.3f, colorh = 133.7f };
            menu.Add(b7);
            BrushModel b8 = new BrushModel() { colorx = 419.8f, colory = 336.3f, colorw = 181.3f, colorh = 133.7f };
            menu.Add(b8);
            BrushModel b9 = new BrushModel() { colorx = 419.8f, colory = 612.7f, colorw = 181.3f, colorh = 133.7f };
            menu.Add(b9);
            BrushModel b45_11 = new BrushModel() { colorx = 419.8f, colory = 894.2f, colorw = 181.3f, colorh = 133.7f };
            menu.Add(b45_11);
            BrushModel b45_12 = new BrushModel() { colorx = 619f, colory = 53.2f, colorw = 181.3f, colorh = 65.2f };
            menu.Add(b45_12);
            BrushModel b45_13 = new BrushModel() { colorx = 619f, colory = 191.9f, colorw = 181.3f, colorh = 65.2f };
            menu.Add(b45_13);
            BrushModel b45_14 = new BrushModel() { colorx = 619f, colory = 335.4f, colorw = 181.3f, colorh = 65.2f };
            menu.Add(b45_14);
            BrushModel b45_15 = new BrushModel() { colorx = 619f, colory = 473f, colorw = 181.3f, colorh = 65.2f };
            menu.Add(b45_15);
            BrushModel b45_16 = new BrushModel() { colorx = 619f, colory = 611.7f, colorw = 181.3f, colorh = 65.2f };
            menu.Add(b45_16);
            BrushModel b45_17 = new BrushModel() { colorx = 619f, colory = 750.4f, colorw = 181.3f, colorh = 65.2f };
            menu.Add(b45_17);
            BrushModel b45_18 = new BrushModel() { colorx = 619f, colory = 892.8f, colorw = 181.3f, colorh = 65.2f };
            menu.Add(b45_18);
            BrushModel b45_19 = new BrushModel() { colorx = 619f, colory = 1031f, colorw = 181.3f, colorh = 65.2f };
            menu.Add(b45_19);
            return menu;
        }

        public List<BrushModel> GetDisi1()
        {
            // Uses the same columns, widths and heights as GetErkek1, but each box lies in the gap
            // below the matching GetErkek1 box. In column two, for example, GetErkek1[1] ends at
            // 81.7 + 215.2 = 296.9 and this list's index 1 starts at 361.6.
            List<BrushModel> menu = new List<BrushModel>();
            BrushModel b45 = new BrushModel() { colorx = 19.3f, colory = 767.7f, colorw = 181.3f, colorh = 292.9f };
            menu.Add(b45);
            BrushModel b5 = new BrushModel() { colorx = 220.2f, colory = 361.6f, colorw = 181.3f, colorh = 215.2f };
            menu.Add(b5);
            BrushModel b6 = new BrushModel() { colorx = 220.2f, colory = 919.5f, colorw = 181.3f, colorh = 215.2f };
            menu.Add(b6);
            BrushModel b7 = new BrushModel() { colorx = 419.8f, colory = 193f, colorw = 181.3f, colorh = 133.7f };
            menu.Add(b7);
            BrushModel b8 = new BrushModel() { colorx = 419.8f, colory = 473.9f, colorw = 181.3f, colorh = 133.7f };
            menu.Add(b8);
            BrushModel b9 = new BrushModel() { colorx = 419.8f, colory = 751.4f, colorw = 181.3f, colorh = 133.7f };
            menu.Add(b9);
            BrushModel b45_11 = new BrushModel() { colorx = 419.8f, colory = 1031.7f, colorw = 181.3f, colorh = 133.7f };
            menu.Add(b45_11);
            BrushModel b45_12 = new BrushModel() { colorx = 619f, colory = 123.1f, colorw = 181.3f, colorh = 65.2f };
            menu.Add(b45_12);
            BrushModel b45_13 = new BrushModel() { colorx = 619f, colory = 261.3f, colorw = 181.3f, colorh = 65.2f };
            menu.Add(b45_13);
            BrushModel b45_14 = new BrushModel() { colorx = 619f, colory = 404.2f, colorw = 181.3f, colorh = 65.2f };
            menu.Add(b45_14);
            BrushModel b45_15 = new BrushModel() { colorx = 619f, colory = 542.4f, colorw = 181.3f, colorh = 65.2f };
            menu.Add(b45_15);
            BrushModel b45_16 = new BrushModel() { colorx = 619f, colory = 680.5f, colorw = 181.3f, colorh = 65.2f };
            menu.Add(b45_16);
            BrushModel b45_17 = new BrushModel() { colorx = 619f, colory = 819.7f, colorw = 181.3f, colorh = 65.2f };
            menu.Add(b45_17);
            BrushModel b45_18 = new BrushModel() { colorx = 619f, colory = 961.6f, colorw = 181.3f, colorh = 65.2f };
            menu.Add(b45_18);
            BrushModel b45_19 = new BrushModel() { colorx = 619f, colory = 1099.8f, colorw = 181.3f, colorh = 65.2f };
            menu.Add(b45_19);
            return menu;
        }

        public List<Point[]> YatayCizgiler()
        {
            // Each entry is a two-point segment. The first five join column one to column two; the
            // rest come in groups of four: a stub and a three-part bracket per box.
            List<Point[]> point = new List<Point[]>();
            #region 1
            // A vertical at x = 109, close to column one's centre (19.3 + 181.3 / 2 ≈ 110). It
            // runs from 444 to 776, across GetBirinci1, from about GetErkek1[0]'s bottom to
            // GetDisi1[0]'s top.
            point.Add(new Point[] { new System.Drawing.Point(109, 444), new System.Drawing.Point(109, 776) });

            // Runs from x = 197, just inside column one's right edge of 200.6, to x = 313, near
            // column two's centre of 310.85. There it meets the next vertical.
            point.Add(new Point[] { new System.Drawing.Point(197, 325), new System.Drawing.Point(313, 325) });
            // Spans y 292 to 365, bridging the gap between GetErkek1[1] (ending at 296.9) and
            // GetDisi1[1] (starting at 361.6).
            point.Add(new Point[] { new System.Drawing.Point(313, 292), new System.Drawing.Point(313, 365) });

            point.Add(new Point[] { new System.Drawing.Point(197, 883), new System.Drawing.Point(313, 883) });

            // Runs from GetDisi1[1]'s bottom (576.8) to GetDisi1[2]'s top (919.5), passing the
            // GetErkek1[2] box. The horizontal at y = 883 ends on it.
            point.Add(new Point[] { new System.Drawing.Point(313, 582), new System.Drawing.Point(313, 920) });

            // A stub from column two's right edge (401.5) out to the bracket at x = 410. y = 190
            // is the middle of GetErkek1[1]: 81.7 + 215.2 / 2 ≈ 189.3.
            point.Add(new Point[] { new System.Drawing.Point(399, 190), new System.Drawing.Point(410, 190) });
            #region 5
            // The bracket's arms end at 422–423, just past column three's left edge of 419.8. The
            // lower arm at 260 matches the middle of GetDisi1[3] (193 + 133.7 / 2 ≈ 259.9).
            point.Add(new Point[] { new System.Drawing.Point(410, 128), new System.Drawing.Point(423, 128) });
            point.Add(new Point[] { new System.Drawing.Point(410, 128), new System.Drawing.Point(410, 260) });
            point.Add(new Point[] { new System.Drawing.Point(410, 260), new System.Drawing.Point(422, 260) });
            #endregion

            // The same stub-and-bracket pattern as above, for the next column-two box down. y =
            // 469 is the middle of GetDisi1[1] (361.6 + 107.6); the later groups at 748 and 1028
            // follow GetErkek1[2] and GetDisi1[2].
            point.Add(new Point[] { new System.Drawing.Point(399, 469), new System.Drawing.Point(410, 469) });
            #region 6
            point.Add(new Point[] { new System.Drawing.Point(410, 407), new System.Drawing.Point(423, 407) });
            point.Add(new Point[] { new System.Drawing.Point(410, 407), new System.Drawing.Point(410, 539) });
            point.Add(new Point[] { new System.Drawing.Point(410, 539), new System.Drawing.Point(422, 539) });
            #endregion

            point.Add(new Point[] { new System.Drawing.Point(399, 748), new System.Drawing.Point(410, 748) });
            #region 7
            point.Add(new Point[] { new System.Drawing.Point(410, 686), new System.Drawing.Point(423, 686) });
            point.Add(new Point[] { new System.Drawing.Point(410, 686), new System.Drawing.Point(410, 818) });
            point.Add(new Point[] { new System.Drawing.Point(410, 818), new System.Drawing.Point(422, 818) });
            #endregion

            point.Add(new Point[] { new System.Drawing.Point(399, 1028), new System.Drawing.Point(410, 1028) });
            #region 8
            point.Add(new Point[] { new System.Drawing.Point(410, 966), new System.Drawing.Point(423, 966) });
            point.Add(new Point[] { new System.Drawing.Point(410, 966), new System.Drawing.Point(410, 1098) });
            point.Add(new Point[] { new System.Drawing.Point(410, 1098), new System.Drawing.Point(422, 1098) });
            #endregion

            // Column three repeats the pattern with smaller steps. The stub runs 597 to 611 at the
            // middle of GetErkek1[3] (53.9 + 66.85 ≈ 120.8), and the arms reach 621, past column
            // four's edge at 619.
            point.Add(new Point[] { new System.Drawing.Point(597, 121), new System.Drawing.Point(611, 121) });
            #region 9
            // The arms at 86 and 155 match the middles of GetErkek1[7] (53.2 + 32.6 = 85.8) and
            // GetDisi1[7] (123.1 + 32.6 = 155.7).
            point.Add(new Point[] { new System.Drawing.Point(611, 86), new System.Drawing.Point(621, 86) });
            point.Add(new Point[] { new System.Drawing.Point(611, 86), new System.Drawing.Point(611, 155) });
            point.Add(new Point[] { new System.Drawing.Point(611, 155), new System.Drawing.Point(621, 155) });
            #endregion

            point.Add(new Point[] { new System.Drawing.Point(597, 261), new System.Drawing.Point(611, 261) });
            #region 10
            point.Add(new Point[] { new System.Drawing.Point(611, 226), new System.Drawing.Point(621, 226) });
            point.Add(new Point[] { new System.Drawing.Point(611, 226), new System.Drawing.Point(611, 295) });
            point.Add(new Point[] { new System.Drawing.Point(611, 295), new System.Drawing.Point(621, 295) });
            #endregion

            point.Add(new Point[] { new System.Drawing.Point(597, 401), new System.Drawing.Point(611, 401) });
            #region 11
            point.Add(new Point[] { new System.Drawing.Point(611, 366), new System.Drawing.Point(621, 366) });
            point.Add(new Point[] { new System.Drawing.Point(611, 366), new System.Drawing.Point(611, 435) });
            point.Add(new Point[] { new System.Drawing.Point(611, 435), new System.Drawing.Point(621, 435) });
            #endregion

            point.Add(new Point[] { new System.Drawing.Point(597, 541), new System.Drawing.Point(611, 541) });
            #region 12
            point.Add(new Point[] { new System.Drawing.Point(611, 506), new System.Drawing.Point(621, 506) });
            point.Add(new Point[] { new System.Drawing.Point(611, 506), new System.Drawing.Point(611, 575) });
            point.Add(new Point[] { new System.Drawing.Point(611, 575), new System.Drawing.Point(621, 575) });
            #endregion

            point.Add(new Point[] { new System.Drawing.Point(597, 681), new System.Drawing.Point(611, 681) });
            #region 13
            point.Add(new Point[] { new System.Drawing.Point(611, 646), new System.Drawing.Point(621, 646) });
            point.Add(new Point[] { new System.Drawing.Point(611, 646), new System.Drawing.Point(611, 715) });
            point.Add(new Point[] { new System.Drawing.Point(611, 715), new System.Drawing.Point(621, 715) });
            #endregion

            point.Add(new Point[] { new System.Drawing.Point(597, 821), new System.Drawing.Point(611, 821) });
            #region 14
            point.Add(new Point[] { new System.Drawing.Point(611, 786), new System.Drawing.Point(621, 786) });
            point.Add(new Point[] { new System.Drawing.Point(611, 786), new System.Drawing.Point(611, 855) });
            point.Add(new Point[] { new System.Drawing.Point(611, 855), new System.Drawing.Point(621, 855) });
            #endregion

            point.Add(new Point[] { new System.Drawing.Point(597, 961), new System.Drawing.Point(611, 961) });
            #region 15
            point.Add(new Point[] { new System.Drawing.Point(611, 926), new System.Drawing.Point(621, 926) });
            point.Add(new Point[] { new System.Drawing.Point(611, 926), new System.Drawing.Point(611, 995) });
            point.Add(new Point[] { new System.Drawing.Point(611, 995), new System.Drawing.Point(621, 995) });
            #endregion

            point.Add(new Point[] { new System.Drawing.Point(597, 1101), new System.Drawing.Point(611, 1101) });
            #region 16
            point.Add(new Point[] { new System.Drawing.Point(611, 1066), new System.Drawing.Point(621, 1066) });
            point.Add(new Point[] { new System.Drawing.Point(611, 1066), new System.Drawing.Point(611, 1135) });
            point.Add(new Point[] { new System.Drawing.Point(611, 1135), new System.Drawing.Point(621, 1135) });
            #endregion

            #endregion
            // Holds 5 + 4 × 4 + 8 × 4 = 53 segments.
            return point;
        }

        public List<BrushModel> GetColors()
        {
            // Only colorx and colory are set here. Points go column by column, and within columns
            // two to four they alternate between a GetErkek1 box and a GetDisi1 box by height,
            // giving 3 + 4 + 8 + 16 = 31 points, one per box.
            List<BrushModel> menu = new List<BrushModel>();
            #region 1
            // Sits near GetBirinci1's top-right corner (196, 468.2). The next two points sit near
            // the tops of GetErkek1[0] (156.6) and GetDisi1[0] (767.7), about 20 units left of
            // their right edge at 200.6.
            BrushModel b45 = new BrushModel() { colorx = 177.2f, colory = 470.3f };
            menu.Add(b45);
            BrushModel b5 = new BrushModel() { colorx = 181f, colory = 158f };
            menu.Add(b5);
            BrushModel b6 = new BrushModel() { colorx = 181f, colory = 769f };
            menu.Add(b6); 
            #endregion
            #region 2
            // Column two's x = 383 is about 18.5 units left of its right edge at 401.5. The y
            // values track the box tops: 83 for 81.7, 363 for 361.6, 643 for 640.6 and 921 for
            // 919.5.
            BrushModel b7 = new BrushModel() { colorx = 383f, colory = 83f };
            menu.Add(b7);
            BrushModel b8 = new BrushModel() { colorx = 383f, colory = 363f };
            menu.Add(b8);
            BrushModel b9 = new BrushModel() { colorx = 383f, colory = 643f };
            menu.Add(b9);
            BrushModel b45_11 = new BrushModel() { colorx = 383f, colory = 921f };
            menu.Add(b45_11);
            #endregion
            #region 3
            // Column three's x = 582.2 is about 19 units left of its right edge at 601.1. For
            // example, 57 follows GetErkek1[3] at 53.9 and 195 follows GetDisi1[3] at 193.
            BrushModel b45_12 = new BrushModel() { colorx = 582.2f, colory = 57f };
            menu.Add(b45_12);
            BrushModel b45_13 = new BrushModel() { colorx = 582.2f, colory = 195f };
            menu.Add(b45_13);
            BrushModel b45_14 = new BrushModel() { colorx = 582.2f, colory = 338f };
            menu.Add(b45_14);
            BrushModel b45_15 = new BrushModel() { colorx = 582.2f, colory = 477f };
            menu.Add(b45_15);
            BrushModel b45_16 = new BrushModel() { colorx = 582.2f, colory = 615f };
            menu.Add(b45_16);
            BrushModel b45_17 = new BrushModel() { colorx = 582.2f, colory = 753f };
            menu.Add(b45_17);
            BrushModel b45_18 = new BrushModel() { colorx = 582.2f, colory = 897f };
            menu.Add(b45_18);
            BrushModel b45_19 = new BrushModel() { colorx = 582.2f, colory = 1033f };
            menu.Add(b45_19);
            #endregion
            #region 4
            // Column four's x = 782 is 18.3 units left of its right edge at 800.3. The sixteen y
            // values step down through the alternating GetErkek1 and GetDisi1 boxes, e.g. 55 for
            // 53.2 and 125 for 123.1.
            BrushModel b45_21 = new BrushModel() { colorx = 782f, colory = 55f };
            menu.Add(b45_21);
            BrushModel b45_22 = new BrushModel() { colorx = 782f, colory = 125f };
            menu.Add(b45_22);
            BrushModel b45_23 = new BrushModel() { colorx = 782f, colory = 193f };
            menu.Add(b45_23);
            BrushModel b45_24 = new BrushModel() { colorx = 782f, colory = 263f };
            menu.Add(b45_24);
            BrushModel b45_25 = new BrushModel() { colorx = 782f, colory = 337f };
            menu.Add(b45_25);
            BrushModel b45_26 = new BrushModel() { colorx = 782f, colory = 406f };
            menu.Add(b45_26);
            BrushModel b45_27 = new BrushModel() { colorx = 782f, colory = 475f };
            menu.Add(b45_27);
            BrushModel b45_28 = new BrushModel() { colorx = 782f, colory = 544f };
            menu.Add(b45_28);
            BrushModel b45_29 = new BrushModel() { colorx = 782f, colory = 614f };
            menu.Add(b45_29);
            BrushModel b45_210 = new BrushModel() { colorx = 782f, colory = 682f };
            menu.Add(b45_210);
            BrushModel b45_211 = new BrushModel() { colorx = 782f, colory = 752f };
            menu.Add(b45_211);
            BrushModel b45_212 = new BrushModel() { colorx = 782f, colory = 822f };
            menu.Add(b45_212);
            BrushModel b45_213 = new BrushModel() { colorx = 782f, colory = 895f };
            menu.Add(b45_213);
            BrushModel b45_214 = new BrushModel() { colorx = 782f, colory = 964f };
            menu.Add(b45_214);
            BrushModel b45_215 = new BrushModel() { colorx = 782f, colory = 1033f };
            menu.Add(b45_215);
            BrushModel b45_216 = new BrushModel() { colorx = 782f, colory = 1102f };
            menu.Add(b45_216); 
            #endregion
            return menu;
        }
    }
}
