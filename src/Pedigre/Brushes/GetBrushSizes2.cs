/*
 * Supplies one fixed page layout through the IBrushModel members: switches, fonts, colors and
 * float rectangles, all returned as constants with no fields or shared state, so members can be
 * called in any order and any number of times. The main geometry is two lists of fifteen boxes
 * each, from GetErkek1 and GetDisi1, that share four columns near x 30, 223, 415.5 and 608 and
 * interleave down the page, together giving 2, 4, 8 and 16 boxes per column. YatayCizgiler returns
 * short segments joining neighbouring columns, and GetColors returns one point near the top-right
 * corner of each box and of the GetBirinci1 box. Items such as GetKullaniciAdi, GetAdres, GetWeb
 * and GetMail end above y 162, where the columns begin. Every list and model is built anew on each
 * call, so a caller may change what it receives without affecting later calls.
 */
using Pedigre.Models;
using System.Drawing;
using System.Collections.Generic;

namespace Pedigre.Brushes
{
    /// <summary>
    /// Has no constructor and no fields, so an instance carries no state and one instance behaves
    /// the same as any other.
    /// </summary>
    public class GetBrushSizes2 : IBrushModel
    {
        /// <summary>
        /// Each flag below is a constant, so changing one changes the result for every reader of
        /// this layout, since no instance can hold a different value.
        /// </summary>
        public bool BaslikBold
        {
            get
            {
                return false;
            }
        }
        /// <summary>
        /// A thin 141 by 12 strip at (39, 489), which lies inside the first column's large box from
        /// GetErkek1 (x 30.1 to 214, y 162 to 606.9).
        /// </summary>
        public BrushModel GetPhone()
        {
            return new BrushModel { colorx = 39, colory = 489, colorw = 141, colorh = 12 };
        }
        /// <summary>
        /// Each read constructs a new 14-point bold Courier New Font, so every caller receives its
        /// own disposable instance rather than a shared one.
        /// </summary>
        public Font sahipfont
        {
            get
            {
                return new Font("Courier New", 14, FontStyle.Bold);
            }
        }
        public Color sahipcolor
        {
            get
            {
                return Color.Red;
            }
        }
        public bool WritePhone
        {
            get
            {
                return false;
            }
        }

        public bool KullaniciAdiOrtala
        {
            get
            {
                return true;
            }
        }
        public bool KullaniciAdiYaz
        {
            get
            {
                return true;
            }
        }
        public bool AdresWebBirlikte
        {
            get
            {
                return false;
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
                return false;
            }
        }
        /// <summary>
        /// Parsed from the HTML hex string on every read, giving red 0, green 133, blue 174 (0x00,
        /// 0x85, 0xAE).
        /// </summary>
        public Color BaslikArkaBoyaRenk
        {
            get
            {
                return ColorTranslator.FromHtml("#0085AE");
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
        /// Returns a new empty list on each call, so a caller iterating it gets zero boxes;
        /// GetErkek3, GetDisi3 and GetDisi2 below behave the same way.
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
        /// Returns a BrushModel with every member left at its default; GetBirinci2 below does the
        /// same.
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
        /// Placed at y 1132.8, below the lowest box of GetDisi1 (1068.3 + 46.1 = 1114.4), so it
        /// does not overlap the columns.
        /// </summary>
        public BrushModel GetMarka()
        {
            return new BrushModel { colorx = 517.6f, colory = 1132.8f, colorw = 180.3f, colorh = 27.7f };
        }
        public bool BaslikArkaBoya
        {
            get
            {
                return false;
            }
        }

        public float BaslikBosluk
        {
            get
            {
                return 20;
            }
        }
        public bool KusMarkasiYaz
        {
            get
            {
                return true;
            }
        }
        public bool NotCenter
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
        public bool AdresCenter
        {
            get
            {
                return true;
            }
        }
        public bool BirinciCenter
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
        public bool BirinciBorder
        {
            get
            {
                return true;
            }
        }
        public bool AdresYaz
        {
            get
            {
                return true;
            }
        }
        public bool DrawBorder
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
        public bool WriteBirinciNot
        {
            get
            {
                return false;
            }
        }
        public bool ProfilEkle
        {
            get
            {
                return false;
            }
        }

        public Color KusMarkasiColor
        {
            get
            {
                return Color.White;
            }
        }
        /// <summary>
        /// Parsed on each read from hex, giving red 36, green 140, blue 3.
        /// </summary>
        public Color BirinciRenk
        {
            get
            {
                return ColorTranslator.FromHtml("#248C03");
            }
        }
        public Color BasliklarColor
        {
            get
            {
                return Color.Red;
            }
        }
        public bool ColorBirinci
        {
            get
            {
                return false;
            }
        }
        /// <summary>
        /// A wide band from x 87 to 738.1, centred near x 412.5; GetKullaniciAdi is centred near
        /// 415.7 (247.9 + 335.5 / 2), so both sit close to the middle of the span the columns
        /// cover.
        /// </summary>
        public BrushModel GetAdres()
        {
            return new BrushModel { colorx = 87, colory = 65.9f, colorw = 651.1f, colorh = 36.5f };
        }

        /// <summary>
        /// Shares its row (y 116.8) and size with GetMail: this one starts at x 27.7, near the
        /// first column's left edge, and GetMail ends at 791.6, near the fourth column's right edge
        /// (791.5 to 792.6).
        /// </summary>
        public BrushModel GetWeb()
        {


            return new BrushModel { colorx = 27.7f, colory = 116.8f, colorw = 176.9f, colorh = 17.3f };

        }
        public BrushModel GetMail()
        {

            return new BrushModel { colorx = 614.7f, colory = 116.8f, colorw = 176.9f, colorh = 17.3f };

        }
        /// <summary>
        /// Sits on nearly the same row as GetWeb and GetMail (y 115.5 against 116.8), between them
        /// from x 361.5 to 602.5.
        /// </summary>
        public BrushModel GetKusMarkasi()
        {
            return new BrushModel { colorx = 361.5f, colory = 115.5f, colorw = 241, colorh = 21.2f };
        }
        public BrushModel GetKullaniciAdi()
        {
            return new BrushModel { colorx = 247.9f, colory = 40.8f, colorw = 335.5f, colorh = 26.9f };
        }
        /// <summary>
        /// Box from x 28 to 212.9 and y 618.2 to 658.7, in the gap between the large first-column
        /// boxes of GetErkek1 (ending at 606.9) and GetDisi1 (starting at 669.5).
        /// </summary>
        public BrushModel GetBirinci1()
        {
            return new BrushModel { colorx = 28, colory = 618.2f, colorw = 184.9f, colorh = 40.5f };
        }
        /// <summary>
        /// A tall 175.1 by 241.9 box whose top-left corner is at (14.7, 17.4), near the page's
        /// top-left corner.
        /// </summary>
        public BrushModel GetMark1()
        {

            return new BrushModel { colorx = 14.7f, colory = 17.4f, colorw = 175.1f, colorh = 241.9f };

        }

        /// <summary>
        /// Entries run column by column: the large box first, then column two top to bottom, then
        /// column three, then column four, for 1 + 2 + 4 + 8 = 15 entries.
        /// </summary>
        public List<BrushModel> GetErkek1()
        {
            List<BrushModel> returnValue = new List<BrushModel>();

            // Spans y 162 to 606.9 (162 + 444.9), the upper half of the first column; GetDisi1's
            // large box fills the lower half.
            BrushModel buyuk = new BrushModel { colorx = 30.1f, colory = 162f, colorw = 183.9f, colorh = 444.9f };

            returnValue.Add(buyuk);
            // Column-two boxes are about 226.5 tall; this one's centre, 164 + 226.5 / 2 = 277.25,
            // lines up with the tick at y 277 in YatayCizgiler.
            BrushModel e1 = new BrushModel { colorx = 223.4f, colory = 164f, colorw = 183.6f, colorh = 226.5f };
            returnValue.Add(e1);

            BrushModel e2 = new BrushModel { colorx = 223, colory = 648.7f, colorw = 184, colorh = 226.3f };
            returnValue.Add(e2);

            // Column-three boxes are about 105 tall; e3's centre, 164.8 + 52.5 = 217.3, lines up
            // with the tick at y 217.
            BrushModel e3 = new BrushModel { colorx = 415.5f, colory = 164.8f, colorw = 183.6f, colorh = 105 };
            returnValue.Add(e3);

            BrushModel e4 = new BrushModel { colorx = 415.5f, colory = 405.9f, colorw = 183.6f, colorh = 105 };
            returnValue.Add(e4);

            BrushModel e5 = new BrushModel { colorx = 415.5f, colory = 648.2f, colorw = 183.6f, colorh = 105.4f };
            returnValue.Add(e5);

            BrushModel e6 = new BrushModel { colorx = 415.5f, colory = 889.7f, colorw = 183.6f, colorh = 105 };
            returnValue.Add(e6);

            // Column-four boxes are 45.5 tall and spaced about 120 apart; e7's centre, 165.9 +
            // 22.75 = 188.65, matches the tick at y 188.
            BrushModel e7 = new BrushModel { colorx = 609, colory = 165.9f, colorw = 183.6f, colorh = 45.5f };
            returnValue.Add(e7);

            BrushModel e8 = new BrushModel { colorx = 609, colory = 285, colorw = 183.6f, colorh = 45.5f };
            returnValue.Add(e8);

            BrushModel e9 = new BrushModel { colorx = 609, colory = 406.1f, colorw = 183.6f, colorh = 45.5f };
            returnValue.Add(e9);

            BrushModel e10 = new BrushModel { colorx = 609, colory = 525.2f, colorw = 183.6f, colorh = 45.5f };
            returnValue.Add(e10);

            BrushModel e11 = new BrushModel { colorx = 608, colory = 649.9f, colorw = 183.6f, colorh = 45.5f };
            returnValue.Add(e11);

            BrushModel e12 = new BrushModel { colorx = 608, colory = 768.2f, colorw = 183.6f, colorh = 45.5f };
            returnValue.Add(e12);

            BrushModel e13 = new BrushModel { colorx = 608, colory = 890.6f, colorw = 183.6f, colorh = 45.5f };
            returnValue.Add(e13);

            BrushModel e14 = new BrushModel { colorx = 608, colory = 1009.7f, colorw = 183.6f, colorh = 45.5f };
            returnValue.Add(e14);


            return returnValue;
        }

        /// <summary>
        /// Same structure and order as GetErkek1, but each box fills a gap GetErkek1 leaves in the
        /// same column, so the two lists interleave without overlapping; e1 here starts at 404.2,
        /// after GetErkek1's e1 ends at 390.5.
        /// </summary>
        public List<BrushModel> GetDisi1()
        {
            List<BrushModel> returnValue = new List<BrushModel>();
            // Spans y 669.5 to 1114.4, the lower half of the first column; its x of 32.3 and width
            // of 183.6 differ slightly from GetErkek1's 30.1 and 183.9.
            BrushModel buyuk = new BrushModel { colorx = 32.3f, colory = 669.5f, colorw = 183.6f, colorh = 444.9f };

            returnValue.Add(buyuk);
            BrushModel e1 = new BrushModel { colorx = 223, colory = 404.2f, colorw = 183.6f, colorh = 225.6f };
            returnValue.Add(e1);

            BrushModel e2 = new BrushModel { colorx = 223, colory = 887.9f, colorw = 183.6f, colorh = 225.6f };
            returnValue.Add(e2);

            BrushModel e3 = new BrushModel { colorx = 415.5f, colory = 282.8f, colorw = 183.6f, colorh = 106.7f };
            returnValue.Add(e3);

            BrushModel e4 = new BrushModel { colorx = 415.5f, colory = 524.7f, colorw = 183.6f, colorh = 106.7f };
            returnValue.Add(e4);

            BrushModel e5 = new BrushModel { colorx = 415.5f, colory = 768.3f, colorw = 183.6f, colorh = 106.7f };
            returnValue.Add(e5);

            BrushModel e6 = new BrushModel { colorx = 415.5f, colory = 1008.5f, colorw = 183.6f, colorh = 106.7f };
            returnValue.Add(e6);

            // Column-four boxes here are 46.1 tall at x 607.9; e7 at y 223 falls between
            // GetErkek1's e7, which ends at 211.4, and its e8, which starts at 285.
            BrushModel e7 = new BrushModel { colorx = 607.9f, colory = 223, colorw = 183.6f, colorh = 46.1f };
            returnValue.Add(e7);

            BrushModel e8 = new BrushModel { colorx = 607.9f, colory = 344.4f, colorw = 183.6f, colorh = 46.1f };
            returnValue.Add(e8);

            BrushModel e9 = new BrushModel { colorx = 607.9f, colory = 464.9f, colorw = 183.6f, colorh = 46.1f };
            returnValue.Add(e9);

            BrushModel e10 = new BrushModel { colorx = 607.9f, colory = 584.5f, colorw = 183.6f, colorh = 46.1f };
            returnValue.Add(e10);

            BrushModel e11 = new BrushModel { colorx = 607.9f, colory = 707.6f, colorw = 183.6f, colorh = 46.1f };
            returnValue.Add(e11);

            BrushModel e12 = new BrushModel { colorx = 607.9f, colory = 827.3f, colorw = 183.6f, colorh = 46.1f };
            returnValue.Add(e12);

            BrushModel e13 = new BrushModel { colorx = 607.9f, colory = 948.6f, colorw = 183.6f, colorh = 46.1f };
            returnValue.Add(e13);

            BrushModel e14 = new BrushModel { colorx = 607.9f, colory = 1068.3f, colorw = 183.6f, colorh = 46.1f };
            returnValue.Add(e14);



            return returnValue;

        }
        /// <summary>
        /// Each entry is a two-point segment in integer Point coordinates, 29 in all: one vertical
        /// link, then 4, 8 and 16 short ticks spanning the gaps between columns one and two, two
        /// and three, and three and four.
        /// </summary>
        public List<Point[]> YatayCizgiler()
        {

            List<Point[]> yatayCizgiler = new List<Point[]>();

            // Both ends share x 122, so this segment is vertical; it runs down the centre of the
            // first column (30.1 + 183.9 / 2 ≈ 122) from y 604 to 671, across the gap between the
            // two large boxes where GetBirinci1 sits.
            yatayCizgiler.Add(new Point[] { new Point(122, 604), new Point(122, 671) });

            // Ticks from x 211 to 226 cross the gap between the first column's right edge (about
            // 214) and column two at 223; their y values follow the column-two boxes of both lists
            // in top-to-bottom order.
            yatayCizgiler.Add(new Point[] { new Point(211, 277), new Point(226, 277) });
            yatayCizgiler.Add(new Point[] { new Point(211, 516), new Point(226, 516) });
            yatayCizgiler.Add(new Point[] { new Point(211, 761), new Point(226, 761) });
            yatayCizgiler.Add(new Point[] { new Point(211, 1000), new Point(226, 1000) });

            // From x 405 to 417, crossing between column two's right edge (about 406.6) and column
            // three at 415.5, with one tick for each of the eight column-three boxes.
            yatayCizgiler.Add(new Point[] { new Point(405, 217), new Point(417, 217) });
            yatayCizgiler.Add(new Point[] { new Point(405, 336), new Point(417, 336) });
            yatayCizgiler.Add(new Point[] { new Point(405, 458), new Point(417, 458) });
            yatayCizgiler.Add(new Point[] { new Point(405, 577), new Point(417, 577) });
            yatayCizgiler.Add(new Point[] { new Point(405, 701), new Point(417, 701) });
            yatayCizgiler.Add(new Point[] { new Point(405, 820), new Point(417, 820) });
            yatayCizgiler.Add(new Point[] { new Point(405, 943), new Point(417, 943) });
            yatayCizgiler.Add(new Point[] { new Point(405, 1061), new Point(417, 1061) });

            // From x 595 to 610, crossing between column three's right edge (599.1) and column
            // four at about 608, with one tick for each of the sixteen column-four boxes, at
            // roughly their centres.
            yatayCizgiler.Add(new Point[] { new Point(595, 188), new Point(610, 188) });
            yatayCizgiler.Add(new Point[] { new Point(595, 246), new Point(610, 246) });
            yatayCizgiler.Add(new Point[] { new Point(595, 307), new Point(610, 307) });
            yatayCizgiler.Add(new Point[] { new Point(595, 366), new Point(610, 366) });
            yatayCizgiler.Add(new Point[] { new Point(595, 428), new Point(610, 428) });
            yatayCizgiler.Add(new Point[] { new Point(595, 487), new Point(610, 487) });
            yatayCizgiler.Add(new Point[] { new Point(595, 548), new Point(610, 548) });
            yatayCizgiler.Add(new Point[] { new Point(595, 599), new Point(610, 599) });
            yatayCizgiler.Add(new Point[] { new Point(595, 672), new Point(610, 672) });
            yatayCizgiler.Add(new Point[] { new Point(595, 730), new Point(610, 730) });
            yatayCizgiler.Add(new Point[] { new Point(595, 790), new Point(610, 790) });
            yatayCizgiler.Add(new Point[] { new Point(595, 850), new Point(610, 850) });
            yatayCizgiler.Add(new Point[] { new Point(595, 913), new Point(610, 913) });
            yatayCizgiler.Add(new Point[] { new Point(595, 971), new Point(610, 971) });
            yatayCizgiler.Add(new Point[] { new Point(595, 1031), new Point(610, 1031) });
            yatayCizgiler.Add(new Point[] { new Point(595, 1084), new Point(610, 1084) });

            return yatayCizgiler;
        }
        /// <summary>
        /// Returns 31 points, each about 17 to 20 units left of a box's right edge and within two
        /// units below its top: c matches GetBirinci1 (212.9 - 19 = 193.9, top 618.2), c1 and c2
        /// match the two large boxes, then 4 points at x 387.2, 8 at 579.1 and 16 at 774.2 follow
        /// the columns top to bottom.
        /// </summary>
        public List<BrushModel> GetColors()
        {
            List<BrushModel> returnValue = new List<BrushModel>();

            // Only colorx and colory are set, so colorw and colorh keep whatever default
            // BrushModel gives them.
            BrushModel c = new BrushModel { colorx = 193.9f, colory = 618.9f };
            returnValue.Add(c);

            BrushModel c1 = new BrushModel { colorx = 194.8f, colory = 162.7f };
            returnValue.Add(c1);

            BrushModel c2 = new BrushModel { colorx = 196.1f, colory = 671 };
            returnValue.Add(c2);

            BrushModel c3 = new BrushModel { colorx = 387.2f, colory = 165.7f };
            returnValue.Add(c3);

            BrushModel c4 = new BrushModel { colorx = 387.2f, colory = 405.3f };
            returnValue.Add(c4);

            BrushModel c5 = new BrushModel { colorx = 387.2f, colory = 650 };
            returnValue.Add(c5);

            BrushModel c6 = new BrushModel { colorx = 387.2f, colory = 888.6f };
            returnValue.Add(c6);

            BrushModel c7 = new BrushModel { colorx = 579.1f, colory = 166 };
            returnValue.Add(c7);

            BrushModel c8 = new BrushModel { colorx = 579.1f, colory = 284.5f };
            returnValue.Add(c8);

            BrushModel c9 = new BrushModel { colorx = 579.1f, colory = 406.9f };
            returnValue.Add(c9);

            BrushModel c10 = new BrushModel { colorx = 579.1f, colory = 525.5f };
            returnValue.Add(c10);

            BrushModel c11 = new BrushModel { colorx = 579.1f, colory = 649.3f };
            returnValue.Add(c11);

            BrushModel c12 = new BrushModel { colorx = 579.1f, colory = 768.9f };
            returnValue.Add(c12);

            BrushModel c13 = new BrushModel { colorx = 579.1f, colory = 890.8f };
            returnValue.Add(c13);

            BrushModel c14 = new BrushModel { colorx = 579.1f, colory = 1009.8f };
            returnValue.Add(c14);

            // The column-four points alternate between the two lists' boxes, e.g. 166.1 for
            // GetErkek1's e7 at 165.9, then 224 for GetDisi1's e7 at 223.
            BrushModel c15 = new BrushModel { colorx = 774.2f, colory = 166.1f };
            returnValue.Add(c15);

            BrushModel c16 = new BrushModel { colorx = 774.2f, colory = 224 };
            returnValue.Add(c16);

            BrushModel c17 = new BrushModel { colorx = 774.2f, colory = 285.9f };
            returnValue.Add(c17);

            BrushModel c18 = new BrushModel { colorx = 774.2f, colory = 344.5f };
            returnValue.Add(c18);

            BrushModel c19 = new BrushModel { colorx = 774.2f, colory = 407.9f };
            returnValue.Add(c19);

            BrushModel c20 = new BrushModel { colorx = 774.2f, colory = 465.8f };
            returnValue.Add(c20);

            BrushModel c21 = new BrushModel { colorx = 774.2f, colory = 526.5f };
            returnValue.Add(c21);

            BrushModel c22 = new BrushModel { colorx = 774.2f, colory = 585.5f };
            returnValue.Add(c22);

            BrushModel c23 = new BrushModel { colorx = 774.2f, colory = 650.5f };
            returnValue.Add(c23);

            BrushModel c24 = new BrushModel { colorx = 774.2f, colory = 709 };
            returnValue.Add(c24);

            BrushModel c25 = new BrushModel { colorx = 774.2f, colory = 769.1f };
            returnValue.Add(c25);

            BrushModel c26 = new BrushModel { colorx = 774.2f, colory = 828.4f };
            returnValue.Add(c26);

            BrushModel c27 = new BrushModel { colorx = 774.2f, colory = 891.7f };
            returnValue.Add(c27);

            BrushModel c28 = new BrushModel { colorx = 774.2f, colory = 949.6f };
            returnValue.Add(c28);

            BrushModel c29 = new BrushModel { colorx = 774.2f, colory = 1011 };
            returnValue.Add(c29);

            BrushModel c30 = new BrushModel { colorx = 774.2f, colory = 1069.6f };
            returnValue.Add(c30);

            return returnValue;
        }
    }

}
