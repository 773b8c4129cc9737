/*
 * Supplies one fixed page layout through IBrushModel. Every member returns hard-coded flags,
 * colors, a font, or BrushModel values built from literal x, y, width and height numbers, and no
 * state is shared between calls. Each getter builds a fresh object, so a caller may change what it
 * receives without affecting later calls. The seven-entry lists from GetErkek1 and GetDisi1 and
 * the fifteen-entry list from GetColors carry no labels, so their entries are told apart only by
 * position.
 */
using Pedigre.Models;
using System.Collections.Generic;
using System.Drawing;

namespace Pedigre.Brushes
{
    public class GetBrushSizes4 : IBrushModel
    {
        public bool BaslikBold => false;
        /// <summary>
        /// Shares x 536.1, width 228.6 and height 16.1 with GetMail and GetWeb, so the three form
        /// one column. Their y values 49.2, 74.7 and 98.2 step down by 25.5 and then by 23.5.
        /// </summary>
        public BrushModel GetPhone()
        {
            return new BrushModel { colorx = 536.1f, colory = 49.2f, colorw = 228.6f, colorh = 16.1f };
        }
        /// <summary>
        /// A new Font is constructed on every read, so each caller gets a separate disposable
        /// instance that it owns.
        /// </summary>
        public Font sahipfont { get {return new Font("Courier New", 9, FontStyle.Bold);} }
        public bool NotCenter => false;
        public bool WritePhone => true;
        public bool KullaniciAdiOrtala => false;
        public Color sahipcolor =>  Color.Black ;
        public bool AdresWebBirlikte => false;
        public bool DrawBorder => true;
        public bool Rounded => false;
        public bool BirinciYaz => true;
        public bool AciklamaAyriYaz => false;
        /// <summary>
        /// Returns an empty list rather than null, so callers can enumerate it without a null
        /// check. GetErkek3, GetDisi3 and GetDisi2 do the same.
        /// </summary>
        public List<BrushModel> GetErkek2()
        {
            return new List<BrushModel>() {};
        }
        /// <summary>
        /// Returns a BrushModel with no coordinates assigned, as GetBirinci3 also does, so every
        /// field keeps BrushModel's own initial value.
        /// </summary>
        public BrushModel GetBirinci2()
        {
            return new BrushModel();
        }
        public List<BrushModel> GetErkek3()
        {
            return new List<BrushModel>();
        }
        public List<BrushModel> GetDisi3()
        {
            return new List<BrushModel>();
        }
        public BrushModel GetBirinci3()
        {
            return new BrushModel();
        }
        public List<BrushModel> GetDisi2()
        {
            return new List<BrushModel>() { };
        }
        public BrushModel GetMarka()
        {
            // The box spans x 79.5 to 79.5 + 165 = 244.5.
            return new BrushModel { colorx = 79.5f, colory = 24.6f,colorw = 165, colorh = 20 };
        }
        public float BaslikBosluk =>20f;
        public bool AdresYaz => true;
        public bool BirinciBorder => true;
        public bool KusMarkasiYaz => true;
        public bool AdresCenter => false;
        public bool BirinciCenter => true;
        public bool BaslikCenter => true;
        public bool WriteWeb => true;
        public bool WriteMail => true;
        public bool WriteBirinciNot => true;
        public bool ProfilEkle => false;
        public Color KusMarkasiColor => Color.Red;
        public Color BasliklarColor => Color.Red;
        public Color BirinciRenk => Color.White;
        public bool ColorBirinci => false;
        public bool BaslikArkaBoya => false;
        /// <summary>
        /// ColorTranslator.FromHtml parses the hex string again on every read of this property.
        /// </summary>
        public Color BaslikArkaBoyaRenk => ColorTranslator.FromHtml("#FFFF01");
        public BrushModel GetAdres()
        {
            // Starts at y 78.1, which is 0.8 below the bottom of GetKullaniciAdi (61.3 + 16 =
            // 77.3). Both boxes share x 27.8.
            return new BrushModel { colorx = 27.8f, colory = 78.1f, colorw = 250f, colorh = 38.5f };

        }
        public BrushModel GetWeb()
        {
            return new BrushModel()
            {
                colorx = 536.1f,
                colory = 98.2f,
                colorw = 228.6f,
                colorh = 16.1f
            };
        }
        public BrushModel GetMail()
        {
            return new BrushModel { colorx = 536.1f, colory = 74.7f, colorw = 228.6f, colorh = 16.1f };

        }
        public BrushModel GetKusMarkasi()
        {
            // The right edge is 268 + 266 = 534, which is 2.1 left of the 536.1 column used by
            // GetPhone, GetMail and GetWeb.
            return new BrushModel
            {
                colorx = 268f,
                colory = 25,
                colorw = 266f,
                colorh = 33f
            };
        }
        public bool KullaniciAdiYaz => true;
        public BrushModel GetKullaniciAdi() { return new BrushModel { colorx = 27.8f, colory = 61.3f, colorw = 249.5f, colorh = 16f }; }

        public BrushModel GetBirinci1()
        {
            return new BrushModel { colorx = 313, colory = 82, colorw = 186, colorh = 346 };
        }
        public BrushModel GetMark1()
        {
            return new BrushModel { colorx = 14.7f, colory = 17.4f, colorw = 175.1f, colorh = 241.9f };
        }
        public List<BrushModel> GetErkek1()
        {
            // Entries are added in a fixed order: anne, anneanne, baba, annebaba, annebabaanne,
            // babaanne, babababa. GetDisi1 repeats that order with different x values, and list
            // position is the only thing that identifies each box.
            List<BrushModel> rect3list = new List<BrushModel>();
            var anne = new BrushModel { colorx = 555, colory = 264, colorw = 186, colorh = 247 };
            rect3list.Add(anne);
            var anneanne = new BrushModel { colorx = 617, colory = 589, colorw = 186, colorh = 247 };
            rect3list.Add(anneanne);
            var baba = new BrushModel { colorx = 210, colory = 589, colorw = 186, colorh = 247 };
            rect3list.Add(baba);
            // The last four boxes are 113 high instead of 247. Their lower row starts at 1018 or
            // 1019, leaving about 12 units below the 893 + 113 = 1006 bottom of the row above.
            var annebaba = new BrushModel { colorx = 616, colory = 893, colorw = 186, colorh = 113 };
            rect3list.Add(annebaba);
            var annebabaanne = new BrushModel { colorx = 616, colory = 1018, colorw = 186, colorh = 113 };
            rect3list.Add(annebabaanne);
            var babaanne = new BrushModel { colorx = 205, colory = 893, colorw = 186, colorh = 113 };
            rect3list.Add(babaanne);
            var babababa = new BrushModel { colorx = 205, colory = 1019, colorw = 186, colorh = 113 };
            rect3list.Add(babababa);

                return rect3list;
        }
        public List<BrushModel> GetDisi1()
        {
            List<BrushModel> rect3list = new List<BrushModel>();
            // Uses the same sizes and nearly the same y values as GetErkek1 but places the boxes
            // further left. For example, anne moves from x 555 to 75.6 and baba from 210 to 14.
            var anne = new BrushModel { colorx = 75.6f, colory = 264, colorw = 186, colorh = 247 };
            rect3list.Add(anne);
            var anneanne = new BrushModel { colorx = 420, colory = 589, colorw = 186, colorh = 247 };
            rect3list.Add(anneanne);
            var baba = new BrushModel { colorx = 14, colory = 589, colorw = 186, colorh = 247 };
            rect3list.Add(baba);
            var annebaba = new BrushModel { colorx = 419, colory = 893, colorw = 186, colorh = 113 };
            rect3list.Add(annebaba);
            var annebabaanne = new BrushModel { colorx = 419, colory = 1019, colorw = 186, colorh = 113 };
            rect3list.Add(annebabaanne);
            var babaanne = new BrushModel { colorx = 11, colory = 893, colorw = 186, colorh = 113 };
            rect3list.Add(babaanne);
            var babababa = new BrushModel { colorx = 11, colory = 1019, colorw = 186, colorh = 113 };
            rect3list.Add(babababa);

                return rect3list;
        }
        public List<Point[]> YatayCizgiler()
        {
            // Each Point[] holds two endpoints, and the segments come in groups of four per row.
            // Each group is a horizontal span with a 14-unit vertical drop from its midpoint, then
            // a second span with its own drop. For the 121 to 305 span the midpoint is (121 + 305)
            // / 2 = 213, where the first drop sits.
            List<Point[]> lines = new List<Point[]>();
            lines.Add(new Point[] { new Point(121, 551), new Point(305, 551) });
            lines.Add(new Point[] { new Point(213, 551), new Point(213, 565) });
            lines.Add(new Point[] { new Point(508, 551), new Point(692, 551) });
            lines.Add(new Point[] { new Point(600, 551), new Point(600, 565) });

            // This second row reuses the first row's x values at y 870, which is 319 below the row
            // at 551.
            lines.Add(new Point[] { new Point(121, 870), new Point(305, 870) });
            lines.Add(new Point[] { new Point(213, 870), new Point(213, 884) });
            lines.Add(new Point[] { new Point(508, 870), new Point(692, 870) });
            lines.Add(new Point[] { new Point(600, 870), new Point(600, 884) });


            return lines;
        }
        public List<BrushModel> GetColors()
        {
            // Only x and y are set, so width and height keep BrushModel's initial values. The
            // fifteen entries follow the order of the local variables, starting with birinci.
            List<BrushModel> rect3list = new List<BrushModel>();
            var birinci = new BrushModel { colorx = 481f, colory = 84.5f};
            rect3list.Add(birinci);
            var anne = new BrushModel { colorx = 723f, colory = 265f };
            rect3list.Add(anne);
            var baba = new BrushModel { colorx = 244, colory = 265 };
            rect3list.Add(baba);
            var anneanne = new BrushModel { colorx = 784, colory = 590 };
            rect3list.Add(anneanne);
            var annebaba = new BrushModel { colorx = 587, colory = 590 };
            rect3list.Add(annebaba);
            var babaanne = new BrushModel { colorx = 376, colory = 590 };
            rect3list.Add(babaanne);
            var babababa = new BrushModel { colorx = 180, colory = 590 };
            rect3list.Add(babababa);
            var anneanneanne = new BrushModel { colorx = 784, colory = 896 };
            rect3list.Add(anneanneanne);
            var anneanneanneAnne = new BrushModel { colorx = 586.5f, colory = 896 };
            rect3list.Add(anneanneanneAnne);
            // Rows in this list sit at y 265, 590, 896 and about 1020. The x values within a
            // column differ slightly, such as 586.5 against 587 and 373 against 374.
            var anneanneanneAnneanne = new BrushModel { colorx = 784, colory = 1020.4f };
            rect3list.Add(anneanneanneAnneanne);
            var anneanneanneAnneBaba = new BrushModel { colorx = 587, colory = 1020.4f };
            rect3list.Add(anneanneanneAnneBaba);
            var anneanneanneBaba = new BrushModel { colorx = 373, colory = 896 };
            rect3list.Add(anneanneanneBaba);
            var anneanneanneBabaAnne = new BrushModel { colorx = 178, colory = 896 };
            rect3list.Add(anneanneanneBabaAnne);
            var anneanneanneBabaBaba = new BrushModel { colorx = 374, colory = 1020 };
            rect3list.Add(anneanneanneBabaBaba);
            var anneanneanneBabaAnneBaba = new BrushModel { colorx = 179, colory = 1020 };
            rect3list.Add(anneanneanneBabaAnneBaba);
                
            return rect3list;
        }
    }
}
