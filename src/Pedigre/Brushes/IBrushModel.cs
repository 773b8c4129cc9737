/*
 * Declares what a layout source must answer: read-only switches, colors, a font and a spacing
 * value, plus methods that return single BrushModel placements, lists of them and a list of Point
 * arrays. Only getters and methods appear, so an implementer supplies no setters.
 */
using Pedigre.Models;
using System.Collections.Generic;
using System.Drawing;

namespace Pedigre.Brushes
{
    public interface IBrushModel
    {
        bool KullaniciAdiOrtala { get; }
        bool WritePhone { get; }
        bool DrawBorder { get; }
        bool AciklamaAyriYaz { get; }
        bool Rounded { get; }
        bool BirinciYaz { get; }
        Color BaslikArkaBoyaRenk { get; }
        bool KusMarkasiYaz { get; }
        bool AdresWebBirlikte { get; }
        bool AdresCenter { get; }
        bool BirinciCenter { get; }
        bool WriteWeb { get; }
        bool WriteMail { get; }
        bool WriteBirinciNot { get; }
        bool ColorBirinci { get; }
        bool KullaniciAdiYaz { get; }
        bool BirinciBorder { get; }
        bool NotCenter { get; }
        bool ProfilEkle { get; }
        bool BaslikCenter { get; }
        bool AdresYaz { get; }
        bool BaslikBold { get; }
        bool BaslikArkaBoya { get; }
        float BaslikBosluk { get; }
        Font sahipfont { get; }
        Color sahipcolor { get; }
        BrushModel GetAdres();
        BrushModel GetPhone();
        BrushModel GetMail();
        BrushModel GetWeb();
        Color KusMarkasiColor { get; }
        BrushModel GetKullaniciAdi();
        BrushModel GetKusMarkasi();
        Color BirinciRenk { get; }
        Color BasliklarColor { get; }
        BrushModel GetBirinci1();
        BrushModel GetBirinci2();
        BrushModel GetBirinci3();

        BrushModel GetMarka();
        BrushModel GetMark1();
        /// <summary>
        /// Implementers may return empty lists here; GetBrushSizes9 does so for GetErkek2,
        /// GetErkek3, GetDisi2, GetDisi3 and GetColors.
        /// </summary>
        List<BrushModel> GetErkek1();
        List<BrushModel> GetDisi1();
        List<BrushModel> GetErkek2();
        List<BrushModel> GetDisi2();
        List<BrushModel> GetErkek3();
        List<BrushModel> GetDisi3();
        List<BrushModel> GetColors();
        /// <summary>
        /// In GetBrushSizes9 every array holds exactly two points sharing one X.
        /// </summary>
        List<Point[]> YatayCizgiler();
    }
}
