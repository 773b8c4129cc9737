/*
 * Supplies one fixed page layout through IBrushModel. The Get methods build BrushModel rectangles
 * from colorx, colory, colorw and colorh, the expression-bodied properties set which parts are
 * written, centred or bordered and with which colors and font, and YatayCizgiler returns the
 * connector segments between the boxes. Nothing is cached: every call, and every read of
 * sahipfont, creates new objects, so a caller can change what it receives without affecting later
 * calls. The coordinates depend on each other. GetBirinci1 forms the left column, GetErkek1 and
 * GetDisi1 fill columns at x 204, 417 and 633, the lines join their edges, and GetColors puts one
 * point inside each box's top-right corner.
 */
using System.Collections.Generic;
using System.Drawing;
using Pedigre.Models;

namespace Pedigre.Brushes
{
    public class GetBrushSizes:IBrushModel
    {
        /// <summary>
        /// The phone rectangle at (39, 489), 141 by 12, lies inside the GetBirinci1 box, which
        /// spans x 10.9 to 183.3 and y 384 to 802.2.
        /// </summary>
        public BrushModel GetPhone()
        {
            return new BrushModel()
            {
                colorx = 39f,
                colory = 489f,
                colorw = 141f,
                colorh = 12f,
            };
        }

        public Color sahipcolor => Color.Black;

        public bool BaslikBold => false;

        public bool NotCenter => false;

        public bool WritePhone => false;

        public bool KullaniciAdiOrtala => false;

        public bool AdresCenter => false;

        public bool DrawBorder => true;

        public bool AciklamaAyriYaz => false;

        public bool Rounded => false;

        public bool BirinciYaz => true;

        /// <summary>
        /// Parsed from an HTML hex string on every read.
        /// </summary>
        public Color BaslikArkaBoyaRenk => ColorTranslator.FromHtml("#0085AE");

        public bool KullaniciAdiYaz => true;

        public bool BirinciCenter => false;

        public bool AdresYaz => true;

        public bool BirinciBorder => true;

        /// <summary>
        /// Each read constructs a new Font, so every caller gets its own instance and owns its
        /// disposal.
        /// </summary>
        public Font sahipfont => new Font("Courier New", 9f, FontStyle.Bold);

        public bool AdresWebBirlikte => true;

        public bool WriteWeb => false;

        public bool WriteMail => false;

        public bool WriteBirinciNot => true;

        public bool ColorBirinci => true;

        public bool ProfilEkle => true;

        public bool BaslikArkaBoya => false;

        public Color KusMarkasiColor => Color.Black;

        public Color BirinciRenk => Color.White;

        public bool BaslikCenter => false;

        public float BaslikBosluk => 15f;

        public bool KusMarkasiYaz => true;

        /// <summary>
        /// Returns a BrushModel with no fields set here, not null; GetBirinci3 does the same.
        /// </summary>
        public BrushModel GetBirinci2()
        {
            return new BrushModel();
        }

        /// <summary>
        /// Returns an empty list rather than null, so a caller can iterate it without a null check;
        /// GetDisi3, GetErkek2 and GetDisi2 behave the same way.
        /// </summary>
        public List<BrushModel> GetErkek3()
        {
            return new List<BrushModel>();
        }

        public List<BrushModel> GetDisi3()
        {
            return new List<BrushModel>();
        }

        /// <summary>
        /// Returns null, alongside WriteWeb being false, so any caller that reads it must tolerate
        /// null; GetMail does the same, with WriteMail false.
        /// </summary>
        public BrushModel GetWeb()
        {
            return null;
        }

        public BrushModel GetMail()
        {
            return null;
        }

        /// <summary>
        /// Starts at y 1135.5, below every GetErkek1 and GetDisi1 box; the lowest of them ends at
        /// 1019 + 111.3 = 1130.3.
        /// </summary>
        public BrushModel GetMarka()
        {
            return new BrushModel()
            {
                colorx = 282f,
                colory = 1135.5f,
                colorw = 149f,
                colorh = 26f,
            };
        }

        public Color BasliklarColor => Color.Red;

        /// <summary>
        /// Spans x 417 to 705 and y 22 to 50, above the top boxes of the second and third columns,
        /// which start at y 65 and 64.9.
        /// </summary>
        public BrushModel GetKusMarkasi()
        {
            return new BrushModel()
            {
                colorx = 417f,
                colory = 22f,
                colorw = 288f,
                colorh = 28f,
            };
        }

        /// <summary>
        /// Shares x 11.9 and width 175 with GetAdres, whose box starts 33.2 lower at 953.2; both
        /// lie below the GetBirinci1 box, which ends at 802.2.
        /// </summary>
        public BrushModel GetKullaniciAdi()
        {
            return new BrushModel()
            {
                colorx = 11.9f,
                colory = 920,
                colorw = 175f,
                colorh = 47f,
            };
        }

        public BrushModel GetAdres()
        {
            return new BrushModel()
            {
                colorx = 11.9f,
                colory = 953.2f,
                colorw = 175f,
                colorh = 200f,
            };
        }

        /// <summary>
        /// The only box in the left column. It is 172.4 wide like every column box and 418.2 tall
        /// like the first GetErkek1 and GetDisi1 entries, and its top at 384 is reached by the line
        /// that descends from y 321 in YatayCizgiler.
        /// </summary>
        public BrushModel GetBirinci1()
        {
            return new BrushModel()
            {
                colorx = 10.9f,
                colory = 384,
                colorw = 172.4f,
                colorh = 418.2f,
            };
        }

        public BrushModel GetBirinci3()
        {
            return new BrushModel();
        }

        /// <summary>
        /// Fills the top-left corner and ends at y 17.4 + 241.9 = 259.3, above the first connector
        /// line at y 321.
        /// </summary>
        public BrushModel GetMark1()
        {
            return new BrushModel()
            {
                colorx = 14.7f,
                colory = 17.4f,
                colorw = 175.1f,
                colorh = 241.9f,
            };
        }

        public List<BrushModel> GetErkek2()
        {
            return new List<BrushModel>();
        }

        public List<BrushModel> GetDisi2()
        {
            return new List<BrushModel>();
        }

        /// <summary>
        /// Builds seven boxes in a fixed order: one 418.2 tall at x 204, two 239.9 tall at x 417
        /// and four 111.3 tall at x 633. YatayCizgiler and GetColors hold their own hard-coded
        /// coordinates, so moving a box here needs matching edits there.
        /// </summary>
        public List<BrushModel> GetErkek1()
        {
            List<BrushModel> ll = new List<BrushModel>();
            BrushModel b = new BrushModel()
            {
                colorx = 204f,
                colory = 158f,
                colorw = 172.4f,
                colorh = 418.2f,
            };
            ll.Add(b);
            // Top box of the second column, spanning y 65 to 304.9; the branch line at y 181
            // enters it.
            BrushModel b1 = new BrushModel()
            {
                colorx = 417f,
                colory = 65,
                colorw = 172.4f,
                colorh = 239.9f,
            };
            ll.Add(b1);
            BrushModel b2 = new BrushModel()
            {
                colorx = 417f,
                colory = 606.9f,
                colorw = 172.4f,
                colorh = 239.9f,
            };
            ll.Add(b2);
            // The third-column boxes step down by roughly 271 to 275: 64.9, 336, 607 and 882.
            BrushModel b3 = new BrushModel()
            {
                colorx = 633f,
                colory = 64.9f,
                colorw = 172.4f,
                colorh = 111.3f,
            };
            ll.Add(b3);
            BrushModel b4 = new BrushModel()
            {
                colorx = 633f,
                colory = 336,
                colorw = 172.4f,
                colorh = 111.3f,
            };
            ll.Add(b4);
            BrushModel b5 = new BrushModel()
            {
                colorx = 633f,
                colory = 607,
                colorw = 172.4f,
                colorh = 111.3f,
            };
            ll.Add(b5);
            BrushModel b6 = new BrushModel()
            {
                colorx = 633f,
                colory = 882f,
                colorw = 172.4f,
                colorh = 111.3f,
            };
            ll.Add(b6);
            return ll;
        }

        /// <summary>
        /// Same shape as GetErkek1 but at other y values: 607 in the first column, 336 and 882.1 in
        /// the second, and 202.9, 469, 744.1 and 1019 in the third. Within each column, the boxes
        /// of the two lists therefore alternate by y.
        /// </summary>
        public List<BrushModel> GetDisi1()
        {
            List<BrushModel> ll = new List<BrushModel>();
            BrushModel b = new BrushModel()
            {
                colorx = 204f,
                colory = 607f,
                colorw = 172.4f,
                colorh = 418.2f,
            };
            ll.Add(b);
            BrushModel b1 = new BrushModel()
            {
                colorx = 417f,
                colory = 336,
                colorw = 172.4f,
                colorh = 239.9f,
            };
            ll.Add(b1);
            BrushModel b2 = new BrushModel()
            {
                colorx = 417f,
                colory = 882.1f,
                colorw = 172.4f,
                colorh = 239.9f,
            };
            ll.Add(b2);
            BrushModel b3 = new BrushModel()
            {
                colorx = 633f,
                colory = 202.9f,
                colorw = 172.4f,
                colorh = 111.3f,
            };
            ll.Add(b3);
            BrushModel b4 = new BrushModel()
            {
                colorx = 633f,
                colory = 469,
                colorw = 172.4f,
                colorh = 111.3f,
            };
            ll.Add(b4);
            BrushModel b5 = new BrushModel()
            {
                colorx = 633f,
                colory = 744.1f,
                colorw = 172.4f,
                colorh = 111.3f,
            };
            ll.Add(b5);
            BrushModel b6 = new BrushModel()
            {
                colorx = 633f,
                colory = 1019f,
                colorw = 172.4f,
                colorh = 111.3f,
            };
            ll.Add(b6);
            return ll;
        }

        /// <summary>
        /// Each entry is a two-point segment of integer Points. Despite the method name, segments
        /// with equal x, such as p1 and p8, are vertical. The groups follow one pattern: a stub
        /// leaves a box, a vertical bar runs at a fixed x, and branches go to the next column.
        /// </summary>
        public List<Point[]> YatayCizgiler()
        {
            List<Point[]> ppz = new List<Point[]>();
            // p1 and p2 meet at (89, 321). p1 runs down into the GetBirinci1 top at 384, and p2
            // runs right to x 205, just past the left edge of the first GetErkek1 box at 204.
            Point[] p1 = new Point[] { new Point(89, 321), new Point(89, 388) };
            ppz.Add(p1);
            Point[] p2 = new Point[] { new Point(89, 321), new Point(205, 321) };
            ppz.Add(p2);
            // p3 and p4 meet at (89, 863). p3 runs up into the GetBirinci1 box, which ends at
            // 802.2, and p4 runs right to x 207, inside the first GetDisi1 box (x 204, y 607 to
            // 1025.2).
            Point[] p3 = new Point[] { new Point(89, 863), new Point(89, 794) };
            ppz.Add(p3);
            Point[] p4 = new Point[] { new Point(89, 863), new Point(207, 863) };
            ppz.Add(p4);
            // p5 starts near the right edge of the first GetErkek1 box, at 204 + 172.4 = 376.4,
            // and meets the bar p8 at x 402. From there p7 branches at y 181 into the top
            // second-column GetErkek1 box, and p6 branches at y 465 into the GetDisi1 box spanning
            // 336 to 575.9.
            Point[] p5 = new Point[] { new Point(374, 322), new Point(402, 322) };
            ppz.Add(p5);
            Point[] p6 = new Point[] { new Point(402, 465), new Point(417, 465) };
            ppz.Add(p6);
            Point[] p7 = new Point[] { new Point(402, 181), new Point(420, 181) };
            ppz.Add(p7);
            Point[] p8 = new Point[] { new Point(402, 181), new Point(402, 465) };
            ppz.Add(p8);
            // p9 to p12 repeat the fork for the first GetDisi1 box at y 863. The branches reach y
            // 722, inside the GetErkek1 box spanning 606.9 to 846.8, and y 1006, inside the
            // GetDisi1 box spanning 882.1 to 1122.
            Point[] p9 = new Point[] { new Point(402, 1006), new Point(417, 1006) };
            ppz.Add(p9);
            Point[] p10 = new Point[] { new Point(402, 722), new Point(420, 722) };
            ppz.Add(p10);
            Point[] p11 = new Point[] { new Point(374, 863), new Point(402, 863) };
            ppz.Add(p11);
            Point[] p12 = new Point[] { new Point(402, 722), new Point(402, 1006) };
            ppz.Add(p12);
            // Four groups of four segments join the second column to the third. Each group has a
            // stub from x 583 to 615, a bar at x 615 that is 137 long, and two branches to x 635.
            // In the first group, the bar runs from y 116, inside the GetErkek1 box at 64.9 to
            // 176.2, to y 253, inside the GetDisi1 box at 202.9 to 314.2.
            ppz.Add(new Point[] { new Point(583, 185), new Point(615, 185) });
            ppz.Add(new Point[] { new Point(615, 116), new Point(615, 253) });
            ppz.Add(new Point[] { new Point(615, 253), new Point(635, 253) });
            ppz.Add(new Point[] { new Point(615, 116), new Point(635, 116) });
            ppz.Add(new Point[] { new Point(583, 457), new Point(615, 457) });
            ppz.Add(new Point[] { new Point(615, 388), new Point(615, 525) });
            ppz.Add(new Point[] { new Point(615, 525), new Point(635, 525) });
            ppz.Add(new Point[] { new Point(615, 388), new Point(635, 388) });
            ppz.Add(new Point[] { new Point(583, 729), new Point(615, 729) });
            ppz.Add(new Point[] { new Point(615, 660), new Point(615, 797) });
            ppz.Add(new Point[] { new Point(615, 797), new Point(635, 797) });
            ppz.Add(new Point[] { new Point(615, 660), new Point(635, 660) });
            ppz.Add(new Point[] { new Point(583, 1001), new Point(615, 1001) });
            ppz.Add(new Point[] { new Point(615, 932), new Point(615, 1069) });
            ppz.Add(new Point[] { new Point(615, 1069), new Point(635, 1069) });
            ppz.Add(new Point[] { new Point(615, 932), new Point(635, 932) });
            return ppz;
        }

        /// <summary>
        /// Holds fifteen points, one per box: GetBirinci1 first, then each column from left to
        /// right, ordered by y. Only colorx and colory are set. Each point sits about 1 below a
        /// box's top and 19.4 left of its right edge; for example, (164, 385) belongs to
        /// GetBirinci1, whose right edge is at 183.3 and top at 384.
        /// </summary>
        public List<BrushModel> GetColors()
        {
            List<BrushModel> cc = new List<BrushModel>();
            BrushModel b = new BrushModel()
            {
                colorx = 164f,
                colory = 385f,
            };
            cc.Add(b);
            BrushModel b2 = new BrushModel()
            {
                colorx = 357,
                colory = 159f,
            };
            cc.Add(b2);
            BrushModel b3 = new BrushModel()
            {
                colorx = 357f,
                colory = 608f,
            };
            cc.Add(b3);
            BrushModel b4 = new BrushModel()
            {
                colorx = 570f,
                colory = 66,
            };
            cc.Add(b4);
            BrushModel b5 = new BrushModel()
            {
                colorx = 571f,
                colory = 337f,
            };
            cc.Add(b5);
            BrushModel b6 = new BrushModel()
            {
                colorx = 571f,
                colory = 608f,
            };
            cc.Add(b6);
            BrushModel b7 = new BrushModel()
            {
                colorx = 571f,
                colory = 883f,
            };
            cc.Add(b7);
            // The last eight points share x 786, which is 805.4 - 19.4 for the third column, and
            // follow the alternating tops of that column from 64.9 to 1019.
            BrushModel b8 = new BrushModel()
            {
                colorx = 786f,
                colory = 66f,
            };
            cc.Add(b8);
            BrushModel b9 = new BrushModel()
            {
                colorx = 786f,
                colory = 204f
            };
            cc.Add(b9);
            BrushModel b10 = new BrushModel()
            {
                colorx = 786f,
                colory = 337f,
            };
            cc.Add(b10);
            BrushModel b11 = new BrushModel()
            {
                colorx = 786f,
                colory = 470f,
            };
            cc.Add(b11);
            BrushModel b12 = new BrushModel()
            {
                colorx = 786f,
                colory = 608,
            };
            cc.Add(b12);
            BrushModel b13 = new BrushModel()
            {
                colorx = 786f,
                colory = 745f,
            };
            cc.Add(b13);
            BrushModel b14 = new BrushModel()
            {
                colorx = 786,
                colory = 882,
            };
            cc.Add(b14);
            BrushModel b15 = new BrushModel()
            {
                colorx = 786,
                colory = 1020,
            };
            cc.Add(b15);
            return cc;
        }
    }
}
