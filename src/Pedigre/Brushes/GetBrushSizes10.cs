/*
 * Supplies one fixed page layout through IBrushModel: each member returns literal values, built
 * afresh on every call, so the class holds no state and its members can be read in any order and
 * any number of times. Boolean properties switch drawing options on or off, colour and font
 * properties give styling, and the Get methods return BrushModel objects whose colorx, colory,
 * colorw and colorh carry hard-coded numbers. The six Erkek and Disi list methods each return
 * seven entries in a fixed order, and entries at the same index line up across the lists.
 * YatayCizgiler returns point pairs, and GetColors returns fifteen positions with only colorx and
 * colory set.
 */
namespace Pedigre.Brushes
{
    using Pedigre.Models;
    using System.Collections.Generic;
    using System.Drawing;

    /// <summary>
    /// Changing this layout means editing literals. Keep the same-index pairing between the Erkek
    /// and Disi lists, and keep Birinci2 and Birinci3 inside Birinci1, when moving any area.
    /// </summary>
    public class GetBrushSizes10 : IBrushModel
    {
        public bool BaslikBold
        {
            get
            {
                return true;
            }
        }

        /// <summary>
        /// A new BrushModel is built on each call, so a caller may change the returned fields
        /// without affecting later calls. The four values equal GetWeb's exactly (39, 489, 141,
        /// 12), and WritePhone returns false in this layout.
        /// </summary>
        public BrushModel GetPhone()
        {
            BrushModel model1 = new BrushModel();
            model1.colorx = 39f;
            model1.colory = 489f;
            model1.colorw = 141f;
            model1.colorh = 12f;
            return model1;
        }

        /// <summary>
        /// Each read constructs a new Font, so two reads give two distinct objects. Whoever reads
        /// the property holds that instance and can dispose it without touching any other read.
        /// </summary>
        public Font sahipfont
        {
            get
            {
                return new Font("Courier New", 13f, FontStyle.Bold);
            }
        }

        /// <summary>
        /// The same red as KusMarkasiColor and BasliklarColor, so changing one of these alone makes
        /// that text stand apart from the other two.
        /// </summary>
        public Color sahipcolor
        {
            get
            {
                return Color.Red;
            }
        }

        public bool NotCenter
        {
            get
            {
                return false;
            }
        }

        /// <summary>
        /// WritePhone, WriteWeb and WriteMail all return false here. Their matching Get methods
        /// still return areas, because those methods never consult these switches.
        /// </summary>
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

        public bool AdresWebBirlikte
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

        public bool BirinciYaz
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
                return true;
            }
        }

        /// <summary>
        /// Adding colorw to colorx gives 941.7 + 135.9 = 1077.6. Its colory of 804.2 is larger than
        /// any colory in the Erkek, Disi or Adres areas; the largest of those is 772.1 in GetDisi2.
        /// </summary>
        public BrushModel GetMarka()
        {
            BrushModel model1 = new BrushModel();
            model1.colorx = 941.7f;
            model1.colory = 804.2f;
            model1.colorw = 135.9f;
            model1.colorh = 18.6f;
            return model1;
        }

        public float BaslikBosluk
        {
            get
            {
                return 15f;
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
                return false;
            }
        }

        /// <summary>
        /// BaslikCenter is true while AdresCenter and BirinciCenter are false. Each section
        /// therefore has its own centring switch, and setting one leaves the others unchanged.
        /// </summary>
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
                return false;
            }
        }

        public bool WriteMail
        {
            get
            {
                return false;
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
                return false;
            }
        }

        public bool KusMarkasiYaz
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

        public Color KusMarkasiColor
        {
            get
            {
                return Color.Red;
            }
        }

        public Color BasliklarColor
        {
            get
            {
                return Color.Red;
            }
        }

        /// <summary>
        /// White is returned even though ColorBirinci is false. The value is fixed regardless of
        /// that switch.
        /// </summary>
        public Color BirinciRenk
        {
            get
            {
                return Color.White;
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
        /// ColorTranslator.FromHtml parses the hex string again on every read. It still returns a
        /// colour although BaslikArkaBoya is false in this layout.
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
        /// Worked span: colorx runs from 33.4 to 33.4 + 387.4 = 420.8 and colory from 738.8 to
        /// 738.8 + 75.1 = 813.9. This puts the area in the lower left, below the first Disi1
        /// entry's colory of 548.2.
        /// </summary>
        public BrushModel GetAdres()
        {
            BrushModel model1 = new BrushModel();
            model1.colorx = 33.4f;
            model1.colory = 738.8f;
            model1.colorw = 387.4f;
            model1.colorh = 75.1f;
            return model1;
        }

        public BrushModel GetWeb()
        {
            BrushModel model1 = new BrushModel();
            model1.colorx = 39f;
            model1.colory = 489f;
            model1.colorw = 141f;
            model1.colorh = 12f;
            return model1;
        }

        /// <summary>
        /// This area shares colory, colorw and colorh with GetWeb. Its colorx of 185 equals
        /// GetWeb's 39 plus its colorw of 141 plus 5, so the two areas sit in one row 5 units
        /// apart.
        /// </summary>
        public BrushModel GetMail()
        {
            BrushModel model1 = new BrushModel();
            model1.colorx = 185f;
            model1.colory = 489f;
            model1.colorw = 141f;
            model1.colorh = 12f;
            return model1;
        }

        /// <summary>
        /// It shares colory 44.5 and colorh 44.7 with GetKullaniciAdi, so both end at 89.2. That
        /// fits between the y values 39 and 94 of YatayCizgiler's first two segments.
        /// </summary>
        public BrushModel GetKusMarkasi()
        {
            BrushModel model1 = new BrushModel();
            model1.colorx = 582.1f;
            model1.colory = 44.5f;
            model1.colorw = 288.7f;
            model1.colorh = 44.7f;
            return model1;
        }

        public bool KullaniciAdiYaz
        {
            get
            {
                return true;
            }
        }

        /// <summary>
        /// colorx plus colorw gives 19.1 + 509.8 = 528.9, which ends before GetKusMarkasi's colorx
        /// of 582.1. The two areas therefore stay apart on the same row.
        /// </summary>
        public BrushModel GetKullaniciAdi()
        {
            BrushModel model1 = new BrushModel();
            model1.colorx = 19.1f;
            model1.colory = 44.5f;
            model1.colorw = 509.8f;
            model1.colorh = 44.7f;
            return model1;
        }

        /// <summary>
        /// Birinci1 is the outer area, spanning colorx 11.9 to 319.5 and colory 361.7 to 534.9.
        /// GetBirinci2 and GetBirinci3 both fall within these spans, so moving this area requires
        /// moving those two as well.
        /// </summary>
        public BrushModel GetBirinci1()
        {
            BrushModel model1 = new BrushModel();
            model1.colorx = 11.9f;
            model1.colory = 361.7f;
            model1.colorw = 307.6f;
            model1.colorh = 173.2f;
            return model1;
        }

        /// <summary>
        /// Worked span: 22.4 to 129.8 across and 503.4 to 528.1 down. This lies inside Birinci1 and
        /// to the left of Birinci3, which starts at colorx 136.2.
        /// </summary>
        public BrushModel GetBirinci2()
        {
            BrushModel model1 = new BrushModel();
            model1.colorx = 22.4f;
            model1.colory = 503.4f;
            model1.colorw = 107.4f;
            model1.colorh = 24.7f;
            return model1;
        }

        /// <summary>
        /// Worked span: 136.2 to 316.3 across and 366.3 to 528.1 down. It shares its lower end of
        /// 528.1 with Birinci2 and stays inside Birinci1's right edge of 319.5.
        /// </summary>
        public BrushModel GetBirinci3()
        {
            BrushModel model1 = new BrushModel();
            model1.colorx = 136.2f;
            model1.colory = 366.3f;
            model1.colorw = 180.1f;
            model1.colorh = 161.8f;
            return model1;
        }

        /// <summary>
        /// Unlike most areas here, all four values are whole numbers. No other member in this class
        /// refers to them.
        /// </summary>
        public BrushModel GetMark1()
        {
            BrushModel model1 = new BrushModel();
            model1.colorx = 38f;
            model1.colory = 85f;
            model1.colorw = 103f;
            model1.colorh = 116f;
            return model1;
        }

        /// <summary>
        /// The seven entries are grouped as one at colorx 192.5, two at 524.8 and four at 848.5,
        /// all with colorw 309. The first three have colorh 160.9 and the last four 78.6. Order
        /// matters because GetErkek2, GetErkek3 and GetDisi1 pair with these entries by index.
        /// </summary>
        public List<BrushModel> GetErkek1()
        {
            List<BrushModel> list1 = new List<BrushModel>();
            BrushModel model1 = new BrushModel();
            model1.colorx = 192.5f;
            model1.colory = 189.4f;
            model1.colorw = 309f;
            model1.colorh = 160.9f;
            list1.Add(model1);
            BrushModel model2 = new BrushModel();
            model2.colorx = 524.8f;
            model2.colory = 106.2f;
            model2.colorw = 309f;
            model2.colorh = 160.9f;
            list1.Add(model2);
            BrushModel model3 = new BrushModel();
            model3.colorx = 524.8f;
            model3.colory = 463.7f;
            model3.colorw = 309f;
            model3.colorh = 160.9f;
            list1.Add(model3);
            BrushModel model4 = new BrushModel();
            model4.colorx = 848.5f;
            model4.colory = 105.4f;
            model4.colorw = 309f;
            model4.colorh = 78.6f;
            list1.Add(model4);
            BrushModel model5 = new BrushModel();
            model5.colorx = 848.5f;
            model5.colory = 280.2f;
            model5.colorw = 309f;
            model5.colorh = 78.6f;
            list1.Add(model5);
            BrushModel model6 = new BrushModel();
            model6.colorx = 848.5f;
            model6.colory = 462.5f;
            model6.colorw = 309f;
            model6.colorh = 78.6f;
            list1.Add(model6);
            BrushModel model7 = new BrushModel();
            model7.colorx = 848.5f;
            model7.colory = 638f;
            model7.colorw = 309f;
            model7.colorh = 78.6f;
            list1.Add(model7);
            return list1;
        }

        /// <summary>
        /// Each entry falls within the same-index GetErkek1 entry. For example, the first spans 203
        /// to 310.9 and 321 to 343.9, inside 192.5 to 501.5 and 189.4 to 350.3. The first three
        /// colorx values are GetErkek1's plus 10.5.
        /// </summary>
        public List<BrushModel> GetErkek2()
        {
            List<BrushModel> list1 = new List<BrushModel>();
            BrushModel model1 = new BrushModel();
            model1.colorx = 203f;
            model1.colory = 321f;
            model1.colorw = 107.9f;
            model1.colorh = 22.9f;
            list1.Add(model1);
            BrushModel model2 = new BrushModel();
            model2.colorx = 535.3f;
            model2.colory = 237.8f;
            model2.colorw = 107.9f;
            model2.colorh = 22.9f;
            list1.Add(model2);
            BrushModel model3 = new BrushModel();
            model3.colorx = 535.3f;
            model3.colory = 595.3f;
            model3.colorw = 107.9f;
            model3.colorh = 22.9f;
            list1.Add(model3);
            BrushModel model4 = new BrushModel();
            model4.colorx = 973.3f;
            model4.colory = 108.7f;
            model4.colorw = 180.9f;
            model4.colorh = 14.1f;
            list1.Add(model4);
            BrushModel model5 = new BrushModel();
            model5.colorx = 973.3f;
            model5.colory = 283.5f;
            model5.colorw = 180.9f;
            model5.colorh = 14.1f;
            list1.Add(model5);
            BrushModel model6 = new BrushModel();
            model6.colorx = 973.3f;
            model6.colory = 465.8f;
            model6.colorw = 180.9f;
            model6.colorh = 14.1f;
            list1.Add(model6);
            BrushModel model7 = new BrushModel();
            model7.colorx = 973.3f;
            model7.colory = 641.4f;
            model7.colorw = 180.9f;
            model7.colorh = 14.1f;
            list1.Add(model7);
            return list1;
        }

        /// <summary>
        /// The first three colorx values are GetErkek1's plus 124.8 (192.5 + 124.8 = 317.3). Entry
        /// four spans colory 124.4 to 180.5, below GetErkek2's fourth entry, which ends at 122.8,
        /// and within GetErkek1's 105.4 to 184.
        /// </summary>
        public List<BrushModel> GetErkek3()
        {
            List<BrushModel> list1 = new List<BrushModel>();
            BrushModel model1 = new BrushModel();
            model1.colorx = 317.3f;
            model1.colory = 193.7f;
            model1.colorw = 180.9f;
            model1.colorh = 150.3f;
            list1.Add(model1);
            BrushModel model2 = new BrushModel();
            model2.colorx = 649.6f;
            model2.colory = 110.5f;
            model2.colorw = 180.9f;
            model2.colorh = 150.3f;
            list1.Add(model2);
            BrushModel model3 = new BrushModel();
            model3.colorx = 649.6f;
            model3.colory = 467.9f;
            model3.colorw = 180.9f;
            model3.colorh = 150.3f;
            list1.Add(model3);
            BrushModel model4 = new BrushModel();
            model4.colorx = 973.3f;
            model4.colory = 124.4f;
            model4.colorw = 180.9f;
            model4.colorh = 56.1f;
            list1.Add(model4);
            BrushModel model5 = new BrushModel();
            model5.colorx = 973.3f;
            model5.colory = 299.1f;
            model5.colorw = 180.9f;
            model5.colorh = 56.1f;
            list1.Add(model5);
            BrushModel model6 = new BrushModel();
            model6.colorx = 973.3f;
            model6.colory = 481.4f;
            model6.colorw = 180.9f;
            model6.colorh = 56.1f;
            list1.Add(model6);
            BrushModel model7 = new BrushModel();
            model7.colorx = 973.3f;
            model7.colory = 657f;
            model7.colorw = 180.9f;
            model7.colorh = 56.1f;
            list1.Add(model7);
            return list1;
        }

        /// <summary>
        /// colorx, colorw and colorh match GetErkek1 index by index, and only colory moves down.
        /// The shifts are +358.8 for the first entry (189.4 to 548.2), +174.8 and +176.8 for the
        /// next two, and about +83 for the last four.
        /// </summary>
        public List<BrushModel> GetDisi1()
        {
            List<BrushModel> list1 = new List<BrushModel>();
            BrushModel model1 = new BrushModel();
            model1.colorx = 192.5f;
            model1.colory = 548.2f;
            model1.colorw = 309f;
            model1.colorh = 160.9f;
            list1.Add(model1);
            BrushModel model2 = new BrushModel();
            model2.colorx = 524.8f;
            model2.colory = 281f;
            model2.colorw = 309f;
            model2.colorh = 160.9f;
            list1.Add(model2);
            BrushModel model3 = new BrushModel();
            model3.colorx = 524.8f;
            model3.colory = 640.5f;
            model3.colorw = 309f;
            model3.colorh = 160.9f;
            list1.Add(model3);
            BrushModel model4 = new BrushModel();
            model4.colorx = 848.5f;
            model4.colory = 188.2f;
            model4.colorw = 309f;
            model4.colorh = 78.6f;
            list1.Add(model4);
            BrushModel model5 = new BrushModel();
            model5.colorx = 848.5f;
            model5.colory = 362.9f;
            model5.colorw = 309f;
            model5.colorh = 78.6f;
            list1.Add(model5);
            BrushModel model6 = new BrushModel();
            model6.colorx = 848.5f;
            model6.colory = 546f;
            model6.colorw = 309f;
            model6.colorh = 78.6f;
            list1.Add(model6);
            BrushModel model7 = new BrushModel();
            model7.colorx = 848.5f;
            model7.colory = 721.6f;
            model7.colorw = 309f;
            model7.colorh = 78.6f;
            list1.Add(model7);
            return list1;
        }

        /// <summary>
        /// Widths, heights and colorx match GetErkek2. The first five colory values move by exactly
        /// GetDisi1's shift over GetErkek1, for example 321 + 358.8 = 679.8. The last two differ
        /// from that shift by 0.1.
        /// </summary>
        public List<BrushModel> GetDisi2()
        {
            List<BrushModel> list1 = new List<BrushModel>();
            BrushModel model1 = new BrushModel();
            model1.colorx = 203f;
            model1.colory = 679.8f;
            model1.colorw = 107.9f;
            model1.colorh = 22.9f;
            list1.Add(model1);
            BrushModel model2 = new BrushModel();
            model2.colorx = 535.3f;
            model2.colory = 412.6f;
            model2.colorw = 107.9f;
            model2.colorh = 22.9f;
            list1.Add(model2);
            BrushModel model3 = new BrushModel();
            model3.colorx = 535.3f;
            model3.colory = 772.1f;
            model3.colorw = 107.9f;
            model3.colorh = 22.9f;
            list1.Add(model3);
            BrushModel model4 = new BrushModel();
            model4.colorx = 973.3f;
            model4.colory = 191.5f;
            model4.colorw = 180.9f;
            model4.colorh = 14.1f;
            list1.Add(model4);
            BrushModel model5 = new BrushModel();
            model5.colorx = 973.3f;
            model5.colory = 366.2f;
            model5.colorw = 180.9f;
            model5.colorh = 14.1f;
            list1.Add(model5);
            BrushModel model6 = new BrushModel();
            model6.colorx = 973.3f;
            model6.colory = 549.4f;
            model6.colorw = 180.9f;
            model6.colorh = 14.1f;
            list1.Add(model6);
            BrushModel model7 = new BrushModel();
            model7.colorx = 973.3f;
            model7.colory = 724.9f;
            model7.colorw = 180.9f;
            model7.colorh = 14.1f;
            list1.Add(model7);
            return list1;
        }

        /// <summary>
        /// colorx, colorw and colorh copy GetErkek3. The first entry spans colory 552.4 to 702.7,
        /// inside GetDisi1's first entry at 548.2 to 709.1, so the index pairing holds for the Disi
        /// lists too.
        /// </summary>
        public List<BrushModel> GetDisi3()
        {
            List<BrushModel> list1 = new List<BrushModel>();
            BrushModel model1 = new BrushModel();
            model1.colorx = 317.3f;
            model1.colory = 552.4f;
            model1.colorw = 180.9f;
            model1.colorh = 150.3f;
            list1.Add(model1);
            BrushModel model2 = new BrushModel();
            model2.colorx = 649.6f;
            model2.colory = 285.2f;
            model2.colorw = 180.9f;
            model2.colorh = 150.3f;
            list1.Add(model2);
            BrushModel model3 = new BrushModel();
            model3.colorx = 649.6f;
            model3.colory = 644.8f;
            model3.colorw = 180.9f;
            model3.colorh = 150.3f;
            list1.Add(model3);
            BrushModel model4 = new BrushModel();
            model4.colorx = 973.3f;
            model4.colory = 207.1f;
            model4.colorw = 180.9f;
            model4.colorh = 56.1f;
            list1.Add(model4);
            BrushModel model5 = new BrushModel();
            model5.colorx = 973.3f;
            model5.colory = 381.8f;
            model5.colorw = 180.9f;
            model5.colorh = 56.1f;
            list1.Add(model5);
            BrushModel model6 = new BrushModel();
            model6.colorx = 973.3f;
            model6.colory = 565f;
            model6.colorw = 180.9f;
            model6.colorh = 56.1f;
            list1.Add(model6);
            BrushModel model7 = new BrushModel();
            model7.colorx = 973.3f;
            model7.colory = 740.6f;
            model7.colorw = 180.9f;
            model7.colorh = 56.1f;
            list1.Add(model7);
            return list1;
        }

        /// <summary>
        /// Each array holds exactly two points, and the list has 22 of them. Not every pair is
        /// horizontal: several share the same x, such as both points at x 120, and so form vertical
        /// segments.
        /// </summary>
        public List<Point[]> YatayCizgiler()
        {
            List<Point[]> list1 = new List<Point[]>();
            // These two segments run from x 15 to 0x48a (1162) at y 0x27 (39) and 0x5e (94). They
            // bracket the 44.5 to 89.2 band used by GetKullaniciAdi and GetKusMarkasi.
            list1.Add(new Point[] { new Point(15, 0x27), new Point(0x48a, 0x27) });
            list1.Add(new Point[] { new Point(15, 0x5e), new Point(0x48a, 0x5e) });
            // The first connector runs vertically at x 120 from 0x113 (275) to 0x16e (366), then
            // horizontally to x 200 at y 275. The next two pairs repeat this shape from 527 to
            // 626, ending at 0xc9 (201).
            list1.Add(new Point[] { new Point(120, 0x113), new Point(120, 0x16e) });
            list1.Add(new Point[] { new Point(120, 0x113), new Point(200, 0x113) });
            list1.Add(new Point[] { new Point(120, 0x20f), new Point(120, 0x272) });
            list1.Add(new Point[] { new Point(120, 0x272), new Point(0xc9, 0x272) });
            list1.Add(new Point[] { new Point(500, 0x10f), new Point(0x201, 0x10f) });
            list1.Add(new Point[] { new Point(0x201, 190), new Point(0x201, 0x163) });
            list1.Add(new Point[] { new Point(0x201, 190), new Point(0x20d, 190) });
            list1.Add(new Point[] { new Point(0x201, 0x163), new Point(0x20d, 0x163) });
            list1.Add(new Point[] { new Point(500, 0x272), new Point(0x201, 0x272) });
            list1.Add(new Point[] { new Point(0x201, 0x221), new Point(0x201, 710) });
            list1.Add(new Point[] { new Point(0x201, 0x221), new Point(0x20d, 0x221) });
            list1.Add(new Point[] { new Point(0x201, 710), new Point(0x20d, 710) });
            // Eight short horizontal segments start at 0x33f (831). The first ends at 0x354 (852)
            // and the rest at 0x357 (855), at y values 148, 227, 323, 402, 504, 583, 680 and 759.
            list1.Add(new Point[] { new Point(0x33f, 0x94), new Point(0x354, 0x94) });
            list1.Add(new Point[] { new Point(0x33f, 0xe3), new Point(0x357, 0xe3) });
            list1.Add(new Point[] { new Point(0x33f, 0x143), new Point(0x357, 0x143) });
            list1.Add(new Point[] { new Point(0x33f, 0x192), new Point(0x357, 0x192) });
            list1.Add(new Point[] { new Point(0x33f, 0x1f8), new Point(0x357, 0x1f8) });
            list1.Add(new Point[] { new Point(0x33f, 0x247), new Point(0x357, 0x247) });
            list1.Add(new Point[] { new Point(0x33f, 680), new Point(0x357, 680) });
            list1.Add(new Point[] { new Point(0x33f, 0x2f7), new Point(0x357, 0x2f7) });
            return list1;
        }

        /// <summary>
        /// Only colorx and colory are assigned, so colorw and colorh keep whatever BrushModel
        /// initialises them to. The fifteen entries group by colorx as 1 + 2 + 4 + 8: one at 301.7,
        /// two at 483.7, four at 816 and eight at 1140.
        /// </summary>
        public List<BrushModel> GetColors()
        {
            List<BrushModel> list1 = new List<BrushModel>();
            BrushModel model1 = new BrushModel();
            model1.colorx = 301.7f;
            model1.colory = 362.5f;
            list1.Add(model1);
            BrushModel model2 = new BrushModel();
            model2.colorx = 483.7f;
            model2.colory = 192f;
            list1.Add(model2);
            BrushModel model3 = new BrushModel();
            model3.colorx = 483.7f;
            model3.colory = 549.3f;
            list1.Add(model3);
            BrushModel model4 = new BrushModel();
            // The four colory values at 816 (108, 283.5, 466.2, 643.4) lie within 2.1 of
            // GetErkek2's entries four to seven (108.7, 283.5, 465.8, 641.4).
            model4.colorx = 816f;
            model4.colory = 108f;
            list1.Add(model4);
            BrushModel model5 = new BrushModel();
            model5.colorx = 816f;
            model5.colory = 283.5f;
            list1.Add(model5);
            BrushModel model6 = new BrushModel();
            model6.colorx = 816f;
            model6.colory = 466.2f;
            list1.Add(model6);
            BrushModel model7 = new BrushModel();
            model7.colorx = 816f;
            model7.colory = 643.4f;
            list1.Add(model7);
            BrushModel model8 = new BrushModel();
            // The eight entries at colorx 1140 alternate between colory values near GetErkek2 and
            // GetDisi2 entries four to seven. For example, 108 sits near 108.7, 190.6 near 191.5
            // and 282.9 near 283.5.
            model8.colorx = 1140f;
            model8.colory = 108f;
            list1.Add(model8);
            BrushModel model9 = new BrushModel();
            model9.colorx = 1140f;
            model9.colory = 190.6f;
            list1.Add(model9);
            BrushModel model10 = new BrushModel();
            model10.colorx = 1140f;
            model10.colory = 282.9f;
            list1.Add(model10);
            BrushModel model11 = new BrushModel();
            model11.colorx = 1140f;
            model11.colory = 366.1f;
            list1.Add(model11);
            BrushModel model12 = new BrushModel();
            model12.colorx = 1140f;
            model12.colory = 464.8f;
            list1.Add(model12);
            BrushModel model13 = new BrushModel();
            model13.colorx = 1140f;
            model13.colory = 549.2f;
            list1.Add(model13);
            BrushModel model14 = new BrushModel();
            model14.colorx = 1140f;
            model14.colory = 641.1f;
            list1.Add(model14);
            // The last entry, at colory 723.9, lies within 1 of GetDisi2's seventh colory of 724.9
            // and closes the column of eight at 1140.
            BrushModel model15 = new BrushModel();
            model15.colorx = 1140f;
            model15.colory = 723.9f;
            list1.Add(model15);
            return list1;
        }
    }
}
