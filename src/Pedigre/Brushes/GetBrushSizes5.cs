/*
 * Supplies one fixed page layout through IBrushModel: on/off switches, a font, colors, and
 * hard-coded rectangles and line segments that a caller reads to place what it draws. Every member
 * builds new objects from literal numbers on each call, so no state is shared and no call order is
 * needed. GetErkek1 and GetDisi1 each return 15 boxes in four columns of 1, 2, 4 and 8.
 * YatayCizgiler returns the bracket-shaped segments that join boxes in neighbouring columns.
 * GetColors returns one point per box, ordered column by column. The second- and third-level
 * getters return empty lists or blank models.
 */
using Pedigre.Models;
using System.Collections.Generic;
using System.Drawing;


namespace Pedigre.Brushes
{
    /// <summary>
    /// All geometry here shares one coordinate space. The four box columns start at x 9.6, 214.6,
    /// 419.5 and 624.6, about 205 apart. Boxes, connector segments and GetColors points all depend
    /// on these positions, so moving a column means editing every geometry method together.
    /// </summary>
    public class GetBrushSizes5 : IBrushModel
    {

        /// <summary>
        /// The switches and colors below are constants. Changing one affects only this class's
        /// answer to the interface.
        /// </summary>
        public bool BaslikBold => false;

        /// <summary>
        /// Returns a 141 by 12 box at (39, 489). It spans x 39 to 180 and y 489 to 501, which lies
        /// inside the first GetErkek1 box (x 9.6 to 190.6, y 348 to 534).
        /// </summary>
        public BrushModel GetPhone()
        {
            return new BrushModel()
            {
                colorx = 39,
                colory = 489,
                colorw = 141,
                colorh = 12
            };
        }

        /// <summary>
        /// Being expression-bodied, this creates a new Font on every read, so reading it twice
        /// gives two separate Font objects. Font is IDisposable, and each instance belongs to the
        /// reader that got it.
        /// </summary>
        public Font sahipfont => new Font("Courier New", 9, FontStyle.Bold);

        public Color sahipcolor => Color.Black;

        public bool NotCenter => false;

        public bool WritePhone => false;

        public bool KullaniciAdiOrtala => false;

        public bool AdresWebBirlikte => true;

        public bool DrawBorder => true;

        public bool Rounded => false;

        public bool BirinciYaz => true;

        public bool AciklamaAyriYaz => false;
      
        /// <summary>
        /// Returns a new empty list on each call, so a caller iterating it gets no boxes.
        /// GetErkek3, GetDisi2 and GetDisi3 behave the same way.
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
        /// Returns a BrushModel whose coordinates are all left at their defaults. GetBirinci2 does
        /// the same.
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
        /// Spans y 1118 to 1151, below the lowest tree box, which ends at 1101.4 (GetDisi1's last
        /// box: 1064 + 37.4). It spans x 557 to 746.
        /// </summary>
        public BrushModel GetMarka()
        {
            return new BrushModel()
            {
                colorx = 557,
                colory = 1118,
                colorw = 189,
                colorh = 33
            };
        }

        public float BaslikBosluk => 25;

        public bool AdresYaz => true;

        public bool AdresCenter => false;

        public bool BirinciCenter => true;

        public bool BaslikCenter => false;

        public bool WriteWeb => false;

        public bool WriteMail => false;

        public bool WriteBirinciNot => true;

        public bool ProfilEkle => false;

        public bool KusMarkasiYaz => false;

        public Color KusMarkasiColor => Color.Black;

        public Color BasliklarColor => Color.Red;

        public Color BirinciRenk => Color.White;

        public bool ColorBirinci => false;

        public bool BaslikArkaBoya => false;

        /// <summary>
        /// The HTML hex string is parsed again on every read of this property.
        /// </summary>
        public Color BaslikArkaBoyaRenk => ColorTranslator.FromHtml("#FFFF01");

        public bool BirinciBorder => false;

        /// <summary>
        /// Spans x 18.3 to 239.3 and y 38.8 to 227.2. It starts 3 units below the bottom of
        /// GetKullaniciAdi (16.3 + 19.5 = 35.8) and shares that box's left edge and width.
        /// </summary>
        public BrushModel GetAdres()
        {
            return new BrushModel()
            {
                colorx = 18.3f,
                colory = 38.8f,
                colorw = 221,
                colorh = 188.4f
            };
        }

        /// <summary>
        /// Spans y 116.8 to 134.1, which falls inside GetAdres's vertical range. GetMail uses the
        /// same y, width and height, moved to x 614.7.
        /// </summary>
        public BrushModel GetWeb()
        {
            return new BrushModel()
            {
                colorx = 27.7f,
                colory = 116.8f,
                colorw = 176.9f,
                colorh = 17.3f
            };
        }

        public BrushModel GetMail()
        {
            return new BrushModel()
            {
                colorx = 614.7f,
                colory = 116.8f,
                colorw = 176.9f,
                colorh = 17.3f
            };
        }

        /// <summary>
        /// Spans x 268 to 534 and y 25 to 58, in the band above the tree columns.
        /// </summary>
        public BrushModel GetKusMarkasi()
        {
            return new BrushModel()
            {
                colorx = 268,
                colory = 25,
                colorw = 266,
                colorh = 33
            };
        }

        public bool KullaniciAdiYaz => true;

        /// <summary>
        /// Uses the same x 18.3 and width 221 as GetAdres, so the two stack as one column. Changing
        /// this height shifts the gap above GetAdres.
        /// </summary>
        public BrushModel GetKullaniciAdi()
        {
            return new BrushModel()
            {
                colorx = 18.3f,
                colory = 16.3f,
                colorw = 221,
                colorh = 19.5f
            };
        }

        /// <summary>
        /// Spans x 219 to 604 and y 20.5 to 198.5. It ends above the highest tree box top, which is
        /// 252.3.
        /// </summary>
        public BrushModel GetBirinci1()
        {
            return new BrushModel()
            {
                colorx = 219,
                colory = 20.5f,
                colorw = 385,
                colorh = 178
            };
        }

        /// <summary>
        /// Spans x 14.7 to 189.8 and y 17.4 to 259.3, roughly matching the first column's width
        /// (9.6 to 190.6).
        /// </summary>
        public BrushModel GetMark1()
        {
            return new BrushModel()
            {
                colorx = 14.7f,
                colory = 17.4f,
                colorw = 175.1f,
                colorh = 241.9f
            };
        }

        /// <summary>
        /// Builds 15 boxes in a fixed order. Index 0 is the single left box, 1–2 are the second
        /// column, 3–6 the third and 7–14 the fourth, each top to bottom. Reordering the Add calls
        /// changes which box sits at each index.
        /// </summary>
        public List<BrushModel> GetErkek1()
        {
            List<BrushModel> me = new List<BrushModel>();
            // First-column box spanning x 9.6 to 190.6 and y 348 to 534. The connector stub at y
            // 448 in YatayCizgiler starts inside this range.
            BrushModel ilk = new BrushModel()
            {
                colorx = 9.6f,
                colory = 348,
                colorw = 181,
                colorh = 186
            };
            me.Add(ilk);

            #region 21654
            // 9.6 + 205 gives 214.6. That leaves a 24-unit gap after the first column's right edge
            // at 190.6, and the connector spine at x 202 runs in that gap.
            BrushModel a = new BrushModel()
            {
                colorx = 9.6f + 205,
                colory = 254,
                colorw = 181,
                colorh = 186
            };
            me.Add(a);

            // The second-column tops of the two lists interleave: GetErkek1 at 254, GetDisi1 at
            // 455, GetErkek1 at 711, GetDisi1 at 912.
            BrushModel b = new BrushModel()
            {
                colorx = 9.6f + 205,
                colory = 711,
                colorw = 181,
                colorh = 186
            };
            me.Add(b);
            #endregion

            #region 19108

            // Third-column boxes are 86 tall, starting at x 419.5. That is 23.9 right of the
            // second column's right edge (214.6 + 181 = 395.6), where the x 408 spines sit.
            BrushModel a2 = new BrushModel()
            {
                colorx = 419.5f,
                colory = 253.4f,
                colorw = 181,
                colorh = 86
            };
            me.Add(a2);

            BrushModel c21 = new BrushModel()
            {
                colorx = 419.5f,
                colory = 454,
                colorw = 181,
                colorh = 86
            };
            me.Add(c21);

            BrushModel b21 = new BrushModel()
            {
                colorx = 419.5f,
                colory = 712,
                colorw = 181,
                colorh = 86
            };
            me.Add(b21);

            BrushModel b2 = new BrushModel()
            {
                colorx = 419.5f,
                colory = 913,
                colorw = 181,
                colorh = 86
            };
            me.Add(b2);
            #endregion

            #region 108bd
            // Fourth-column boxes are 37.4 tall and spaced about 100 apart. GetDisi1's
            // fourth-column boxes sit about 50 lower, so the two lists alternate rows.
            BrushModel a3 = new BrushModel()
            {
                colorx = 624.6f,
                colory = 252.3f,
                colorw = 185,
                colorh = 37.4f
            };
            me.Add(a3);

            BrushModel d3 = new BrushModel()
            {
                colorx = 624.6f,
                colory = 354.3f,
                colorw = 185,
                colorh = 37.4f
            };
            me.Add(d3);

            BrushModel c3 = new BrushModel()
            {
                colorx = 624.6f,
                colory = 455,
                colorw = 185,
                colorh = 37.4f
            };
            me.Add(c3);

            BrushModel e3 = new BrushModel()
            {
                colorx = 624.6f,
                colory = 554,
                colorw = 185,
                colorh = 37.4f
            };
            me.Add(e3);

            BrushModel c31 = new BrushModel()
            {
                colorx = 624.6f,
                colory = 712,
                colorw = 185,
                colorh = 37.4f
            };
            me.Add(c31);

            BrushModel d31 = new BrushModel()
            {
                colorx = 624.6f,
                colory = 812,
                colorw = 185,
                colorh = 37.4f
            };
            me.Add(d31);

            BrushModel b31 = new BrushModel()
            {
                colorx = 624.6f,
                colory = 913,
                colorw = 185,
                colorh = 37.4f
            };
            me.Add(b31);
            // The last box here spans y 1013 to 1050.4.
            BrushModel e31 = new BrushModel()
            {
                colorx = 624.6f,
                colory = 1013,
                colorw = 185,
                colorh = 37.4f
            };
            me.Add(e31);
            #endregion
            return me;
        }


        /// <summary>
        /// Keeps GetErkek1's shape, with the same x positions, widths, heights and index order.
        /// Only the y values differ, placing each box in the vertical gaps GetErkek1 leaves in the
        /// same column.
        /// </summary>
        public List<BrushModel> GetDisi1()
        {
            List<BrushModel> me = new List<BrushModel>();

            // Spans y 804 to 990. The stub at y 905 in YatayCizgiler starts inside it.
            BrushModel ilk = new BrushModel()
            {
                colorx = 9.6f,
                colory = 804,
                colorw = 181,
                colorh = 186
            };
            me.Add(ilk);

            #region 21654
            BrushModel a = new BrushModel()
            {
                colorx = 9.6f + 205,
                colory = 455,
                colorw = 181,
                colorh = 186
            };
            me.Add(a);

            BrushModel b = new BrushModel()
            {
                colorx = 9.6f + 205,
                colory = 912,
                colorw = 181,
                colorh = 186
            };
            me.Add(b);
            #endregion

            #region 19108

            // The third-column tops 353, 555, 813 and 1013 fall between GetErkek1's 253.4, 454,
            // 712 and 913.
            BrushModel a2 = new BrushModel()
            {
                colorx = 419.5f,
                colory = 353,
                colorw = 181,
                colorh = 86

            };
            me.Add(a2);

            BrushModel c21 = new BrushModel()
            {
                colorx = 419.5f,
                colory = 555,
                colorw = 181,
                colorh = 86
            };
            me.Add(c21);

            BrushModel b21 = new BrushModel()
            {
                colorx = 419.5f,
                colory = 813,
                colorw = 181,
                colorh = 86
            };
            me.Add(b21);

            BrushModel b2 = new BrushModel()
            {
                colorx = 419.5f,
                colory = 1013,
                colorw = 181,
                colorh = 86
            };
            me.Add(b2);
            #endregion

            #region 108bd
            // The fourth-column tops start at 303.3, about 50 below GetErkek1's 252.3, keeping the
            // alternating rows.
            BrushModel a3 = new BrushModel()
            {
                colorx = 624.6f,
                colory = 303.3f,
                colorw = 185,
                colorh = 37.4f
            };
            me.Add(a3);

            BrushModel d3 = new BrushModel()
            {
                colorx = 624.6f,
                colory = 402.3f,
                colorw = 185,
                colorh = 37.4f
            };
            me.Add(d3);

            BrushModel c3 = new BrushModel()
            {
                colorx = 624.6f,
                colory = 503.8f,
                colorw = 185,
                colorh = 37.4f
            };
            me.Add(c3);

            BrushModel e3 = new BrushModel()
            {
                colorx = 624.6f,
                colory = 604f,
                colorw = 185,
                colorh = 37.4f
            };
            me.Add(e3);

            BrushModel c31 = new BrushModel()
            {
                colorx = 624.6f,
                colory = 761,
                colorw = 185,
                colorh = 37.4f
            };
            me.Add(c31);

            BrushModel d31 = new BrushModel()
            {
                colorx = 624.6f,
                colory = 862,
                colorw = 185,
                colorh = 37.4f
            };
            me.Add(d31);

            BrushModel b31 = new BrushModel()
            {
                colorx = 624.6f,
                colory = 963,
                colorw = 185,
                colorh = 37.4f
            };
            me.Add(b31);
            // Spans y 1064 to 1101.4, the lowest edge among all tree boxes. GetMarka starts below
            // it at 1118.
            BrushModel e31 = new BrushModel()
            {
                colorx = 624.6f,
                colory = 1064,
                colorw = 185,
                colorh = 37.4f
            };
            me.Add(e31);
            #endregion

            return me;
        }


        /// <summary>
        /// Each Point[] holds two points, one straight segment, and 56 are returned. They come in
        /// groups of four: a stub leaving a box's right edge, a vertical spine, and two stubs
        /// entering the next column. The groups are 4 between columns 1 and 2, 16 between 2 and 3,
        /// and 32 between 3 and 4.
        /// </summary>
        public List<Point[]> YatayCizgiler()
        {
            List<Point[]> me = new List<Point[]>();
            // The stub runs from x 188, just inside the first column's right edge at 190.6, to the
            // spine at x 202. Its y 448 lies inside GetErkek1's first box (348 to 534).
            Point[] CizgiErkek1 = new Point[]
            {
                new Point(188, 448),
                new Point(202, 448)
            };

            me.Add(CizgiErkek1);

            // The spine at x 202 sits between the first column's right edge (190.6) and the second
            // column's left edge (214.6). Its ends at 339 and 548 match the two outgoing stubs.
            Point[] CizgiErkek2 = new Point[]
{
                new Point(202, 339),
                new Point(202, 548)
};

            me.Add(CizgiErkek2);

            // The stub at y 548 ends at x 218, inside GetDisi1's second-column box (x from 214.6,
            // y 455 to 641). So one first-column box connects to a box from each list.
            Point[] CizgiErkek3 = new Point[]
            {
                new Point(202, 548),
                new Point(218, 548)
            };

            me.Add(CizgiErkek3);

            // The stub at y 339 reaches GetErkek1's second-column box a (y 254 to 440).
            Point[] CizgiErkek4 = new Point[]
{
                new Point(202, 339),
                new Point(218, 339)
};

            me.Add(CizgiErkek4);

            // The stub at y 905 leaves GetDisi1's first box (804 to 990). Its spine from 796 to
            // 1005 reaches GetErkek1's box b (711 to 897) and GetDisi1's box b (912 to 1098).
            Point[] CizgiDisi1 = new Point[]
{
                new Point(188, 905),
                new Point(202, 905)
};

            me.Add(CizgiDisi1);

            Point[] CizgiDisi2 = new Point[]
            {
                new Point(202, 796),
                new Point(202, 1005)
            };

            me.Add(CizgiDisi2);

            Point[] CizgiDisi3 = new Point[]
            {
                new Point(202, 1005),
                new Point(218, 1005)
            };

            me.Add(CizgiDisi3);

            Point[] CizgiDisi4 = new Point[]
{
                new Point(202, 796),
                new Point(218, 796)
};

            me.Add(CizgiDisi4);

            #region 2

            // Stubs start at x 393, just left of the second column's right edge (395.6). The spine
            // is at 408, and the outgoing stubs end at 421, just past the third column's left edge
            // (419.5). Each spine spans 101 units, for example 293 to 394.
            Point[] Cizgi1 = new Point[]
            {
                new Point(393, 339),
                new Point(408, 339)
            };
            me.Add(Cizgi1);

            Point[] Cizg2 = new Point[]
{
                new Point(408, 293),
                new Point(408, 394)
            };
            me.Add(Cizg2);

            Point[] Cizg3 = new Point[]
{
                new Point(408, 293),
                new Point(421, 293)
            };
            me.Add(Cizg3);

            Point[] Cizg4 = new Point[]
{
                new Point(408, 394),
                new Point(421, 394)
            };
            me.Add(Cizg4);

            // The second group repeats the first shifted down 201 units (339 to 540, 293 to 494).
            // The third shifts 258 to reach the lower half, and the fourth shifts 201 again.
            Point[] Cizg1 = new Point[]
            {
                new Point(393, 540),
                new Point(408, 540)
            };
            me.Add(Cizg1);

            Point[] Cizg6 = new Point[]
{
                new Point(408, 494),
                new Point(408, 595)
            };
            me.Add(Cizg6);

            Point[] Cizg7 = new Point[]
{
                new Point(408, 494),
                new Point(421, 494)
            };
            me.Add(Cizg7);

            Point[] Cizg8 = new Point[]
{
                new Point(408, 595),
                new Point(421, 595)
            };
            me.Add(Cizg8);

            Point[] Cizg21 = new Point[]
            {
                new Point(393, 798),
                new Point(408, 798)
            };
            me.Add(Cizg21);

            Point[] Cizg24 = new Point[]
{
                new Point(408, 752),
                new Point(408, 853)
            };
            me.Add(Cizg24);

            Point[] Cizg25 = new Point[]
{
                new Point(408, 752),
                new Point(421, 752)
            };
            me.Add(Cizg25);

            Point[] Cizg26 = new Point[]
{
                new Point(408, 853),
                new Point(421, 853)
            };
            me.Add(Cizg26);

            Point[] Cizg31 = new Point[]
            {
                new Point(393, 999),
                new Point(408, 999)
            };
            me.Add(Cizg31);

            Point[] Cizg34 = new Point[]
{
                new Point(408, 953),
                new Point(408, 1054)
            };
            me.Add(Cizg34);

            Point[] Cizg35 = new Point[]
{
                new Point(408, 953),
                new Point(421, 953)
            };
            me.Add(Cizg35);

            Point[] Cizg36 = new Point[]
{
                new Point(408, 1054),
                new Point(421, 1054)
            };
            me.Add(Cizg36);



            #endregion

            #region 3

            // Stubs start at x 600, by the third column's right edge (419.5 + 181 = 600.5). The
            // spine is at 612, and the stubs end at 627, just past the fourth column's left edge
            // (624.6). Each spine spans 50 units, for example 271 to 321.
            Point[] Cizgiq1 = new Point[]
            {
                new Point(600, 296),
                new Point(612, 296)
            };
            me.Add(Cizgiq1);

            Point[] Cizgiq2 = new Point[]
{
                new Point(612, 271),
                new Point(612, 321)
            };
            me.Add(Cizgiq2);

            Point[] Cizgiq3 = new Point[]
{
                new Point(612, 271),
                new Point(627, 271)
            };
            me.Add(Cizgiq3);

            Point[] Cizgiq4 = new Point[]
{
                new Point(612, 321),
                new Point(627, 321)
            };
            me.Add(Cizgiq4);

            // Each following group sits 100 lower (296, 396, 496, 596), matching the 100-unit
            // spacing of third-column boxes within one list.
            Point[] Cizgiq5 = new Point[]
            {
                new Point(600, 396),
                new Point(612, 396)
            };
            me.Add(Cizgiq5);

            Point[] Cizgiq6 = new Point[]
{
                new Point(612, 371),
                new Point(612, 421)
            };
            me.Add(Cizgiq6);

            Point[] Cizgiq7 = new Point[]
{
                new Point(612, 371),
                new Point(627, 371)
            };
            me.Add(Cizgiq7);

            Point[] Cizgiq8 = new Point[]
{
                new Point(612, 421),
                new Point(627, 421)
            };
            me.Add(Cizgiq8);

            Point[] Cizgiq11 = new Point[]
            {
                new Point(600, 496),
                new Point(612, 496)
            };
            me.Add(Cizgiq11);

            Point[] Cizgiq12 = new Point[]
{
                new Point(612, 471),
                new Point(612, 521)
            };
            me.Add(Cizgiq12);

            Point[] Cizgiq13 = new Point[]
{
                new Point(612, 471),
                new Point(627, 471)
            };
            me.Add(Cizgiq13);

            Point[] Cizgiq14 = new Point[]
{
                new Point(612, 521),
                new Point(627, 521)
            };
            me.Add(Cizgiq14);

            Point[] Cizgiq15 = new Point[]
            {
                new Point(600, 596),
                new Point(612, 596)
            };
            me.Add(Cizgiq15);

            Point[] Cizgiq16 = new Point[]
{
                new Point(612, 571),
                new Point(612, 621)
            };
            me.Add(Cizgiq16);

            Point[] Cizgiq17 = new Point[]
{
                new Point(612, 571),
                new Point(627, 571)
            };
            me.Add(Cizgiq17);

            Point[] Cizgiq18 = new Point[]
{
                new Point(612, 621),
                new Point(627, 621)
            };
            me.Add(Cizgiq18);

            // The stub jumps 159 units, from 596 to 755, matching the larger gap between the upper
            // and lower halves of the third column.
            Point[] Cizgiq21 = new Point[]
            {
                new Point(600, 755),
                new Point(612, 755)
            };
            me.Add(Cizgiq21);

            Point[] Cizgiq22 = new Point[]
{
                new Point(612, 730),
                new Point(612, 780)
            };
            me.Add(Cizgiq22);

            Point[] Cizgiq23 = new Point[]
{
                new Point(612, 730),
                new Point(627, 730)
            };
            me.Add(Cizgiq23);

            Point[] Cizgiq24 = new Point[]
{
                new Point(612, 780),
                new Point(627, 780)
            };
            me.Add(Cizgiq24);

            Point[] Cizgiq25 = new Point[]
            {
                new Point(600, 855),
                new Point(612, 855)
            };
            me.Add(Cizgiq25);

            Point[] Cizgiq26 = new Point[]
{
                new Point(612, 830),
                new Point(612, 880)
            };
            me.Add(Cizgiq26);

            Point[] Cizgiq27 = new Point[]
{
                new Point(612, 830),
                new Point(627, 830)
            };
            me.Add(Cizgiq27);

            Point[] Cizgiq28 = new Point[]
{
                new Point(612, 880),
                new Point(627, 880)
            };
            me.Add(Cizgiq28);

            Point[] Cizgiq31 = new Point[]
            {
                new Point(600, 955),
                new Point(612, 955)
            };
            me.Add(Cizgiq31);

            Point[] Cizgiq32 = new Point[]
{
                new Point(612, 930),
                new Point(612, 980)
            };
            me.Add(Cizgiq32);

            Point[] Cizgiq33 = new Point[]
{
                new Point(612, 930),
                new Point(627, 930)
            };
            me.Add(Cizgiq33);

            Point[] Cizgiq34 = new Point[]
{
                new Point(612, 980),
                new Point(627, 980)
            };
            me.Add(Cizgiq34);

            Point[] Cizgiq35 = new Point[]
            {
                new Point(600, 1055),
                new Point(612, 1055)
            };
            me.Add(Cizgiq35);

            Point[] Cizgiq36 = new Point[]
{
                new Point(612, 1030),
                new Point(612, 1080)
            };
            me.Add(Cizgiq36);

            Point[] Cizgiq37 = new Point[]
{
                new Point(612, 1030),
                new Point(627, 1030)
            };
            me.Add(Cizgiq37);

            Point[] Cizgiq38 = new Point[]
{
                new Point(612, 1080),
                new Point(627, 1080)
            };
            me.Add(Cizgiq38);

            #endregion

            return me;
        }

        /// <summary>
        /// Returns 31 points with only colorx and colory set; colorw and colorh are left unset. The
        /// x values group by column: 172.5, 377, 582.7, and 790 or 792. Each lies just left of a
        /// column's right edge, at y values a few units from the box tops. Order runs column by
        /// column, then by y, mixing both lists' boxes.
        /// </summary>
        public List<BrushModel> GetColors()
        {
            List<BrushModel> cm = new List<BrushModel>();

            // The first column contributes three entries: e and bir, both at (172.5, 351) near
            // GetErkek1's first box top of 348, and gh11 at (172.5, 806) near GetDisi1's first box
            // top of 804.
            BrushModel e = new BrushModel()
            {
                colorx = 172.5f,
                colory = 351
            };
            cm.Add(e);

            BrushModel bir = new BrushModel()
            {
                colorx = 172.5f,
                colory = 351
            };
            cm.Add(bir);

            BrushModel gh11 = new BrushModel()
            {
                colorx = 172.5f,
                colory = 806
            };
            cm.Add(gh11);

            // For example, (377, 255) sits 18.6 left of box a's right edge (214.6 + 181 = 395.6)
            // and 1 below its top at 254.
            BrushModel gh1 = new BrushModel()
            {
                colorx = 377,
                colory = 255
            };
            cm.Add(gh1);

            BrushModel gh2 = new BrushModel()
            {
                colorx = 377,
                colory = 457
            };
            cm.Add(gh2);

            BrushModel gh22 = new BrushModel()
            {
                colorx = 377,
                colory = 713
            };
            cm.Add(gh22);

            BrushModel gh222 = new BrushModel()
            {
                colorx = 377,
                colory = 914
            };
            cm.Add(gh222);

            // Third-column points use x 582.7, 17.8 left of that column's right edge (600.5).
            // Their y values follow the boxes of both lists in order: 255, 354, 455, 556, then
            // 713.3 onward.
            BrushModel gh3 = new BrushModel()
            {
                colorx = 582.7f,
                colory = 255
            };
            cm.Add(gh3);

            BrushModel gh4 = new BrushModel()
            {
                colorx = 582.7f,
                colory = 354
            };
            cm.Add(gh4);

            BrushModel gh5 = new BrushModel()
            {
                colorx = 582.7f,
                colory = 455
            };
            cm.Add(gh5);

            BrushModel gh6 = new BrushModel()
            {
                colorx = 582.7f,
                colory = 556
            };
            cm.Add(gh6);


            BrushModel gh41 = new BrushModel()
            {
                colorx = 582.7f,
                colory = 713.3f
            };
            cm.Add(gh41);

            BrushModel gh51 = new BrushModel()
            {
                colorx = 582.7f,
                colory = 814
            };
            cm.Add(gh51);

            BrushModel gh61 = new BrushModel()
            {
                colorx = 582.7f,
                colory = 914.3f
            };
            cm.Add(gh61);

            BrushModel gh631 = new BrushModel()
            {
                colorx = 582.7f,
                colory = 1015
            };
            cm.Add(gh631);


            // Fourth-column points step about 50 apart, alternating between lists. For example,
            // 254.2 is near GetErkek1's 252.3 and 304 is near GetDisi1's 303.3. The first four use
            // x 790 and the rest use 792.
            BrushModel gh7 = new BrushModel()
            {
                colorx = 790,
                colory = 254.2f
            };
            cm.Add(gh7);

            BrushModel gh8 = new BrushModel()
            {
                colorx = 790,
                colory = 304
            };
            cm.Add(gh8);

            BrushModel gh9 = new BrushModel()
            {
                colorx = 790,
                colory = 355.4f
            };
            cm.Add(gh9);

            BrushModel gh10 = new BrushModel()
            {
                colorx = 790,
                colory = 404.4f
            };
            cm.Add(gh10);

            BrushModel gh11e = new BrushModel()
            {
                colorx = 792,
                colory = 455.4f
            };
            cm.Add(gh11e);

            BrushModel gh12 = new BrushModel()
            {
                colorx = 792,
                colory = 505.5f
            };
            cm.Add(gh12);

            BrushModel gh13 = new BrushModel()
            {
                colorx = 792,
                colory = 555.3f
            };
            cm.Add(gh13);

            BrushModel gh14 = new BrushModel()
            {
                colorx = 792,
                colory = 605.5f
            };
            cm.Add(gh14);

            // The jump from 605.5 to 713.5 follows the box gap from GetDisi1's 604 to GetErkek1's
            // 712 in the fourth column.
            BrushModel gh31 = new BrushModel()
            {
                colorx = 792,
                colory = 713.5f
            };
            cm.Add(gh31);

            BrushModel gh412 = new BrushModel()
            {
                colorx = 792,
                colory = 763.5f
            };
            cm.Add(gh412);

            BrushModel gh512 = new BrushModel()
            {
                colorx = 792,
                colory = 813.4f
            };
            cm.Add(gh512);

            BrushModel gh612 = new BrushModel()
            {
                colorx = 792,
                colory = 863.3f
            };
            cm.Add(gh612);

            BrushModel gh71 = new BrushModel()
            {
                colorx = 792,
                colory = 914.2f
            };
            cm.Add(gh71);

            BrushModel gh81 = new BrushModel()
            {
                colorx = 792,
                colory = 964.6f
            };
            cm.Add(gh81);

            BrushModel gh91 = new BrushModel()
            {
                colorx = 792,
                colory = 1014
            };
            cm.Add(gh91);

            BrushModel gh101 = new BrushModel()
            {
                colorx = 792,
                colory = 1064
            };
            cm.Add(gh101);




            // Returns 3 + 4 + 8 + 16 = 31 entries, ending at y 1064, the top of the lowest
            // fourth-column box.
            return cm;
        }
    }
}
