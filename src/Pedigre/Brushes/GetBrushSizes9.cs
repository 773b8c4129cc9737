/*
 * Supplies one fixed page layout through IBrushModel: on/off switches, colors and a font, plus
 * placement values packed into BrushModel objects through colorx, colory, colorw and colorh. No
 * member stores anything, and each call builds and returns a fresh value, so a caller may change
 * what it gets without affecting later calls. GetErkek1 and GetDisi1 each return 15 placements
 * arranged in four columns of 1, 2, 4 and 8. YatayCizgiler returns 14 point pairs on the last
 * three columns, whose Y ranges run from GetErkek1 entries to the matching GetDisi1 entries.
 * Several members return empty lists or models with nothing set.
 */
using System.Collections.Generic;
using System.Drawing;
using Pedigre.Models;

namespace Pedigre.Brushes
{
    /// <summary>
    /// Of the bool switches, WritePhone, WriteMail, WriteWeb, AdresYaz, KullaniciAdiYaz and
    /// KusMarkasiYaz return true, and each has a filled-in placement below (GetPhone, GetMail,
    /// GetWeb, GetAdres, GetKullaniciAdi, GetKusMarkasi). BirinciYaz returns false even though
    /// GetBirinci1 is filled in.
    /// </summary>
    public class GetBrushSizes9 : IBrushModel
    {
        public bool BaslikBold
        {
            get
            {
                return false;
            }
        }

        /// <summary>
        /// GetPhone, GetMail and GetWeb share colorx 603, colorw 162 and colorh 22, and differ only
        /// in colory (13, 35, 60), so they stack in one column. 13+22=35 puts GetMail directly
        /// under GetPhone, and 35+22=57 leaves 3 units before GetWeb at 60.
        /// </summary>
        public BrushModel GetPhone()
        {
            return new BrushModel()
            {
                colorx = 603f,
                colory = 13f,
                colorw = 162f,
                colorh = 22f,

            };
        }

        /// <summary>
        /// Each read constructs a new bold 9-point Courier New Font. Font is IDisposable, so every
        /// read yields a separate instance that the caller holds on its own.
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

        public bool NotCenter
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

        public bool KullaniciAdiOrtala
        {
            get
            {
                return false;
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

        public bool Rounded
        {
            get
            {
                return false;
            }
        }

        /// <summary>
        /// GetErkek2, GetErkek3, GetDisi2, GetDisi3 and GetColors each return a new empty list
        /// rather than null, so a caller that loops over them gets zero entries.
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

        public List<BrushModel> GetDisi2()
        {
            return new List<BrushModel>();
        }


        /// <summary>
        /// GetBirinci2 and GetBirinci3 set no BrushModel property, so every field keeps whatever
        /// default BrushModel itself gives; among the GetBirinci methods, only GetBirinci1 carries
        /// values.
        /// </summary>
        public BrushModel GetBirinci3()
        {
            return new BrushModel();
        }

        public BrushModel GetBirinci2()
        {
            return new BrushModel();
        }

        /// <summary>
        /// Covers X 45 to 180 and Y 35 to 72 (45+135, 35+37), which lies inside the range of
        /// GetMark1: X 14.7 to 189.8 and Y 17.4 to 259.3.
        /// </summary>
        public BrushModel GetMarka()
        {
            return new BrushModel()
            {
                colorx = 45f,
                colory = 35f,
                colorw = 135f,
                colorh = 37f,
            };
        }

        /// <summary>
        /// The int literal 25 converts implicitly to the float return type.
        /// </summary>
        public float BaslikBosluk
        {
            get
            {
                return 25;
            }
        }

        public bool KusMarkasiYaz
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

        public bool BirinciBorder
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
                return false;
            }
        }
        public bool AciklamaAyriYaz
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
                return Color.Black;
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
        /// ColorTranslator.FromHtml parses the hex string again on every read of this property.
        /// </summary>
        public Color BaslikArkaBoyaRenk
        {
            get
            {
                return System.Drawing.ColorTranslator.FromHtml("#FFFF01");
            }
        }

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
                return true;
            }
        }

        /// <summary>
        /// Starts at Y 37, below GetKullaniciAdi, which ends at 11.6+22=33.6, and with colorh 62 it
        /// reaches 99. Both use colorw 162 at nearly the same X (410 and 410.2).
        /// </summary>
        public BrushModel GetAdres()
        {
            return new BrushModel()
            {
                colorx = 410f,
                colory = 37f,
                colorw = 162f,
                colorh = 62f
            };
        }

        public BrushModel GetWeb()
        {
            return new BrushModel()
            {
                colorx = 603f,
                colory = 60f,
                colorw = 162f,
                colorh = 22f
            };
        }

        public BrushModel GetMail()
        {
            return new BrushModel()
            {
                colorx = 603f,
                colory = 35f,
                colorw = 162f,
                colorh = 22f
            };
        }

        /// <summary>
        /// Sits at Y 119.9 to 141.9, below GetMarka (which ends at 72) and within the Y range of
        /// GetMark1 (17.4 to 259.3).
        /// </summary>
        public BrushModel GetKusMarkasi()
        {
            return new BrushModel()
            {
                colorx = 33.7f,
                colory = 119.9f,
                colorw = 162f,
                colorh = 22f
            };
        }

        public BrushModel GetKullaniciAdi()
        {
            return new BrushModel()
            {
                colorx = 410.2f,
                colory = 11.6f,
                colorw = 162f,
                colorh = 22f
            };
        }

        /// <summary>
        /// Holds the same four values as the first entry of GetErkek1 (8.6, 352.4, 199.7, 290.3).
        /// The two are written out separately, so editing one does not change the other.
        /// </summary>
        public BrushModel GetBirinci1()
        {
            return new BrushModel()
            {
                colorx = 8.6f,
                colory = 352.4f,
                colorw = 199.7f,
                colorh = 290.3f
            };
        }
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
        /// Builds 15 entries, all with colorw 199.7, in column order: one at colorx 8.6, two at
        /// 208.4, four at 408.7 and eight at 608.7 (1+2+4+8=15). Within each column colory rises
        /// with list index, so index order runs top to bottom, left column first. Column starts
        /// differ by about one width: 208.4−8.6=199.8, 408.7−208.4=200.3, 608.7−408.7=200.
        /// </summary>
        public List<BrushModel> GetErkek1()
        {
            var mi = new List<BrushModel>();
            // The single first-column entry is the tallest at 290.3, reaching Y 642.7
            // (352.4+290.3).
            var brush1 = new BrushModel()
            {
                colorx = 8.6f,
                colory = 352.4f,
                colorw = 199.7f,
                colorh = 290.3f,
            };
            mi.Add(brush1);

            var brush2 = new BrushModel()
            {
                colorx = 208.4f,
                colory = 235f,
                colorw = 199.7f,
                colorh = 219.6f,
            };
            mi.Add(brush2);

            var brush3 = new BrushModel()
            {
                colorx = 208.4f,
                colory = 747.7f,
                colorw = 199.7f,
                colorh = 233.8f,
            };
            mi.Add(brush3);

            // The four entries at colorx 408.7 have heights 120.8, then 122.9, and tops 173.2,
            // 422.1, 684.8 and 934.2, about 249 to 263 apart.
            var brush4 = new BrushModel()
            {
                colorx = 408.7f,
                colory = 173.2f,
                colorw = 199.7f,
                colorh = 120.8f,
            };
            mi.Add(brush4);

            var brush5 = new BrushModel()
            {
                colorx = 408.7f,
                colory = 422.1f,
                colorw = 199.7f,
                colorh = 122.9f,
            };
            mi.Add(brush5);

            var brush6 = new BrushModel()
            {
                colorx = 408.7f,
                colory = 684.8f,
                colorw = 199.7f,
                colorh = 122.9f,
            };
            mi.Add(brush6);

            var brush7 = new BrushModel()
            {
                colorx = 408.7f,
                colory = 934.2f,
                colorw = 199.7f,
                colorh = 122.9f,
            };
            mi.Add(brush7);

            // The eight entries at colorx 608.7 all have colorh 61.8, with tops from 141.3 to
            // 1028.4 spaced roughly 122 to 136 apart.
            var brush8 = new BrushModel()
            {
                colorx = 608.7f,
                colory = 141.3f,
                colorw = 199.7f,
                colorh = 61.8f,
            };
            mi.Add(brush8);

            var brush9 = new BrushModel()
            {
                colorx = 608.7f,
                colory = 267.4f,
                colorw = 199.7f,
                colorh = 61.8f,
            };
            mi.Add(brush9);

            var brush10 = new BrushModel()
            {
                colorx = 608.7f,
                colory = 390.8f,
                colorw = 199.7f,
                colorh = 61.8f,
            };
            mi.Add(brush10);
            var brush11 = new BrushModel()
            {
                colorx = 608.7f,
                colory = 516.5f,
                colorw = 199.7f,
                colorh = 61.8f,
            };
            mi.Add(brush11);
            var brush12 = new BrushModel()
            {
                colorx = 608.7f,
                colory = 652.3f,
                colorw = 199.7f,
                colorh = 61.8f,
            };
            mi.Add(brush12);
            var brush13 = new BrushModel()
            {
                colorx = 608.7f,
                colory = 779.8f,
                colorw = 199.7f,
                colorh = 61.8f,
            };
            mi.Add(brush13);
            var brush14 = new BrushModel()
            {
                colorx = 608.7f,
                colory = 902.3f,
                colorw = 199.7f,
                colorh = 61.8f,
            };
            mi.Add(brush14);
            var brush15 = new BrushModel()
            {
                colorx = 608.7f,
                colory = 1028.4f,
                colorw = 199.7f,
                colorh = 61.8f,
            };
            mi.Add(brush15);
            return mi;
        }

        /// <summary>
        /// Uses the same 1, 2, 4 and 8 column layout, X values and width as GetErkek1, but each
        /// entry starts lower than the GetErkek1 entry at the same index, for example 865.4 against
        /// 352.4 in the first column. Inside each column the tops of the two lists alternate: at
        /// colorx 208.4 they run 235 (GetErkek1), 486.9 (GetDisi1), 747.7 (GetErkek1), 996.5
        /// (GetDisi1).
        /// </summary>
        public List<BrushModel> GetDisi1()
        {
            var mi = new List<BrushModel>();
            var brush1 = new BrushModel()
            {
                colorx = 8.6f,
                colory = 865.4f,
                colorw = 199.7f,
                colorh = 290.3f,
            };
            mi.Add(brush1);

            var brush2 = new BrushModel()
            {
                colorx = 208.4f,
                colory = 486.9f,
                colorw = 199.7f,
                colorh = 253.7f,
            };
            mi.Add(brush2);

            var brush3 = new BrushModel()
            {
                colorx = 208.4f,
                colory = 996.5f,
                colorw = 199.7f,
                colorh = 160.4f,
            };
            mi.Add(brush3);

            var brush4 = new BrushModel()
            {
                colorx = 408.7f,
                colory = 298.5f,
                colorw = 199.7f,
                colorh = 118f,
            };
            mi.Add(brush4);

            var brush5 = new BrushModel()
            {
                colorx = 408.7f,
                colory = 550f,
                colorw = 199.7f,
                colorh = 127.8f,
            };
            mi.Add(brush5);

            var brush6 = new BrushModel()
            {
                colorx = 408.7f,
                colory = 811.2f,
                colorw = 199.7f,
                colorh = 115.9f,
            };
            mi.Add(brush6);

            var brush7 = new BrushModel()
            {
                colorx = 408.7f,
                colory = 1062f,
                colorw = 199.7f,
                colorh = 95.6f,
            };
            mi.Add(brush7);

            // Heights in this column are not uniform: 58.2 for most entries, 65.8 for the fourth
            // (brush11) and 61.8 for the last two.
            var brush8 = new BrushModel()
            {
                colorx = 608.7f,
                colory = 206.5f,
                colorw = 199.7f,
                colorh = 58.2f,
            };
            mi.Add(brush8);

            var brush9 = new BrushModel()
            {
                colorx = 608.7f,
                colory = 331.3f,
                colorw = 199.7f,
                colorh = 58.2f,
            };
            mi.Add(brush9);

            var brush10 = new BrushModel()
            {
                colorx = 608.7f,
                colory = 455.6f,
                colorw = 199.7f,
                colorh = 58.2f,
            };
            mi.Add(brush10);

            var brush11 = new BrushModel()
            {
                colorx = 608.7f,
                colory = 582.1f,
                colorw = 199.7f,
                colorh = 65.8f,
            };
            mi.Add(brush11);

            var brush12 = new BrushModel()
            {
                colorx = 608.7f,
                colory = 717.5f,
                colorw = 199.7f,
                colorh = 58.2f,
            };
            mi.Add(brush12);

            var brush13 = new BrushModel()
            {
                colorx = 608.7f,
                colory = 842.7f,
                colorw = 199.7f,
                colorh = 58.2f,
            };
            mi.Add(brush13);

            var brush14 = new BrushModel()
            {
                colorx = 608.7f,
                colory = 967.5f,
                colorw = 199.7f,
                colorh = 61.8f,
            };
            mi.Add(brush14);

            var brush15 = new BrushModel()
            {
                colorx = 608.7f,
                colory = 1093.6f,
                colorw = 199.7f,
                colorh = 61.8f,
            };
            mi.Add(brush15);

            return mi;
        }

        /// <summary>
        /// Returns 14 pairs whose two points share one X, so each pair spans Y only. Point takes
        /// int, and the X values 208, 408 and 608 are those columns' colorx with the fraction
        /// dropped; their counts 2, 4 and 8 match the entries in those columns. Each pair starts
        /// within 2 units of the top of the GetErkek1 entry at the same column and index, and ends
        /// 22 to 25 units below the top of the matching GetDisi1 entry. The first runs 234 to 510
        /// against tops 235 and 486.9 (510−486.9=23.1).
        /// </summary>
        public List<Point[]> YatayCizgiler()
        {
            var mi = new List<Point[]>();
            // The first column gets no pair; the list goes column by column, top to bottom, in the
            // same order as the two placement lists.
            mi.Add(new Point[] { new Point(208, 234), new Point(208, 510) });
            mi.Add(new Point[] { new Point(208, 748), new Point(208, 1019) });
            mi.Add(new Point[] { new Point(408, 172), new Point(408, 322) });
            mi.Add(new Point[] { new Point(408, 422), new Point(408, 574) });
            mi.Add(new Point[] { new Point(408, 683), new Point(408, 834) });
            mi.Add(new Point[] { new Point(408, 933), new Point(408, 1086) });
            mi.Add(new Point[] { new Point(608, 141), new Point(608, 229) });
            mi.Add(new Point[] { new Point(608, 267), new Point(608, 355) });
            mi.Add(new Point[] { new Point(608, 390), new Point(608, 478) });
            mi.Add(new Point[] { new Point(608, 516), new Point(608, 606) });
            mi.Add(new Point[] { new Point(608, 652), new Point(608, 741) });
            mi.Add(new Point[] { new Point(608, 779), new Point(608, 865) });
            mi.Add(new Point[] { new Point(608, 901), new Point(608, 992) });
            mi.Add(new Point[] { new Point(608, 1029), new Point(608, 1118) });
            return mi;
        }

        public List<BrushModel> GetColors()
        {
            return new List<BrushModel>();
        }
    }
}
