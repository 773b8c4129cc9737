/*
 * Supplies one fixed page layout through the IBrushModel members: boxes as BrushModel (colorx,
 * colory, colorw, colorh), on/off switches, a font, colors, line segments and marker points, all
 * written as constants. No fields are kept, so no state is shared and members can be read in any
 * order, each call building new objects. The boxes form a tree: GetBirinci1 at the left, then
 * columns at x 69, 257, 451 and 639 holding 2, 4, 8 and 16 boxes split between GetErkek1 and
 * GetDisi1. YatayCizgiler connects adjacent columns and GetColors gives one point per box, so a
 * box moved in one method must be moved by hand in the other two.
 */
using Pedigre.Models;
using System.Collections.Generic;
using System.Drawing;

namespace Pedigre.Brushes
{
    /// <summary>
    /// Every member returns a literal or a newly built object. GetErkek2/3, GetDisi2/3 and
    /// GetBirinci2/3 return empty lists or BrushModels with no field set, so all real geometry sits
    /// in GetBirinci1, GetErkek1, GetDisi1, the single-box getters, YatayCizgiler and GetColors.
    /// </summary>
    public class GetBrushSizes6 : IBrushModel
    {
        /// <summary>
        /// The boolean properties in this class are fixed answers; nothing in the class reads them,
        /// so flipping one affects only whatever code consumes this IBrushModel.
        /// </summary>
        public bool BaslikBold
        {
            get
            {
                return false;
            }
        }
        /// <summary>
        /// Box spans x 39..180 and y 489..501, which lies inside the GetBirinci1 box (15..180,
        /// 440..694) and shares its right edge; WritePhone in this class returns false.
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
        /// Each read constructs a new Font (Courier New, 11, bold), so two reads give two distinct
        /// objects; Font is IDisposable and each instance belongs to whoever read it.
        /// </summary>
        public Font sahipfont
        {
            get
            {
                return new Font("Courier New", 11, FontStyle.Bold);
            }
        }
        public bool NotCenter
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
                return false;
            }
        }
        public Color sahipcolor
        {
            get
            {
                return Color.Black;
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
        public bool Rounded
        {
            get
            {
                return false;
            }
        }
        public bool BirinciYaz { get { return true; } }
        public bool AciklamaAyriYaz
        {
            get
            {
                return false;
            }
        }

        /// <summary>
        /// GetErkek2, GetErkek3, GetDisi3 and GetDisi2 each return a new empty list, so a loop over
        /// them does nothing, and a caller that adds to the returned list does not change later
        /// results.
        /// </summary>
        public List<BrushModel> GetErkek2()
        {
            return new List<BrushModel>() { };
        }

        public List<BrushModel> GetErkek3()
        {
            return new List<BrushModel>() { };
        }

        public List<BrushModel> GetDisi3()
        {
            return new List<BrushModel>() { };
        }

        /// <summary>
        /// GetBirinci3 and GetBirinci2 return a BrushModel with no initializer values, so every
        /// coordinate is the BrushModel default.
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
            return new List<BrushModel>() { };
        }

        /// <summary>
        /// Box spans x 562..788 and y 1103..1156, below the lowest column box, GetDisi1's last,
        /// which ends at 1032 + 48.8 = 1080.8.
        /// </summary>
        public BrushModel GetMarka()
        {
            return new BrushModel()
            {
                colorx = 562,
                colory = 1103,
                colorw = 226,
                colorh = 53
            };
        }

        public float BaslikBosluk
        {
            get
            {
                return 15;
            }
        }
        /// <summary>
        /// AdresYaz is true here and pairs with the box from GetAdres.
        /// </summary>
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

        public bool BaslikCenter
        {
            get
            {
                return false;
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
                return true;
            }
        }

        public bool KusMarkasiYaz { get { return true; } }
        public Color KusMarkasiColor { get { return Color.Black; } }

        public Color BasliklarColor
        {
            get
            {
                return Color.Black;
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

        public bool BaslikArkaBoya { get { return false; } }
        /// <summary>
        /// Parsed from an HTML hex string on every read; BaslikArkaBoya just above returns false in
        /// this class.
        /// </summary>
        public Color BaslikArkaBoyaRenk
        {
            get
            {
                return ColorTranslator.FromHtml("#FFFF01");
            }
        }

        public bool WritePhone
        {
            get
            {
                return false;
            }
        }
        /// <summary>
        /// Box at x 27..245.3, y 1025.7..1145.3. It shares x and width with GetKullaniciAdi and
        /// starts 1.9 below that box's bottom (1003.7 + 20.1 = 1023.8), so moving one box usually
        /// means moving the other.
        /// </summary>
        public BrushModel GetAdres()
        {
            return new BrushModel()
            {
                colorx = 27,
                colory = 1025.7f,
                colorw = 218.3f,
                colorh = 119.6f
            };
        }

        public bool BirinciBorder { get { return true; } }

        /// <summary>
        /// GetWeb and GetMail share y 116.8 and the 176.9 by 17.3 size and differ only in x (27.7
        /// versus 614.7); WriteWeb and WriteMail both return false here.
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
        /// Box spans x 397.6..716.6 and y 30.9..79.7, in the top band above the first column boxes,
        /// which start at y 105; KusMarkasiYaz is true and KusMarkasiColor supplies its color.
        /// </summary>
        public BrushModel GetKusMarkasi()
        {
            return new BrushModel()
            {
                colorx = 397.6f,
                colory = 30.9f,
                colorw = 319,
                colorh = 48.8f
            };
        }

        public bool KullaniciAdiYaz
        {
            get
            {
                return true;
            }
        }
        /// <summary>
        /// A 20.1-high strip with the same x and width as GetAdres, sitting directly above it.
        /// </summary>
        public BrushModel GetKullaniciAdi()
        {
            return new BrushModel()
            {
                colorx = 27,
                colory = 1003.7f,
                colorw = 218.3f,
                colorh = 20.1f
            };
        }


        /// <summary>
        /// Leftmost box, x 15..180, y 440..694. YatayCizgiler's first four segments leave from x 43
        /// near its top (442) and bottom (692), and GetColors' first point (161, 441) sits at its
        /// top-right corner.
        /// </summary>
        public BrushModel GetBirinci1()
        {
            return new BrushModel()
            {
                colorx = 15,
                colory = 440,
                colorw = 165,
                colorh = 254
            };
        }

        /// <summary>
        /// Box spans x 28.1..194.1 and y 17.9..154.9, at the top left above GetErkek1's first box,
        /// which starts at y 170.
        /// </summary>
        public BrushModel GetMark1()
        {
            return new BrushModel()
            {
                colorx = 28.1f,
                colory = 17.9f,
                colorw = 166f,
                colorh = 137f
            };
        }

        /// <summary>
        /// Returns 15 boxes in column order: index 0 at x 69 (254 high), 1-2 at x 257 (228 high),
        /// 3-6 at x 451 (103 high), 7-14 at x 639 (48.8 high), all 165 wide. The y values
        /// interleave with GetDisi1's, so the two lists together fill each column top to bottom;
        /// the x 257 column runs 105 (here), 352 (GetDisi1), 606 (here), 855 (GetDisi1).
        /// </summary>
        public List<BrushModel> GetErkek1()
        {
            List<BrushModel> lBrushModels = new List<BrushModel>();
            // Index 0 spans y 170..424. The YatayCizgiler stub at y 314 leaves its right side, and
            // the ticks reach this list's index 1 (y 105) and GetDisi1's index 1 (y 352).
            BrushModel brushModel1 = new BrushModel()
            {
                colorx = 69,
                colory = 170,
                colorw = 165,
                colorh = 254
            };
            lBrushModels.Add(brushModel1);
            BrushModel brushModel = new BrushModel()
            {
                colorx = 257,
                colory = 105,
                colorw = 165,
                colorh = 228
            };
            lBrushModels.Add(brushModel);
            BrushModel brushModel2 = new BrushModel()
            {
                colorx = 257,
                colory = 606,
                colorw = 165,
                colorh = 228
            };
            lBrushModels.Add(brushModel2);
            // Indexes 3-6 sit at y 105, 354, 607 and 855, one near the top of each x 257 box from
            // either list (105, 352, 606, 855).
            BrushModel brushModel3 = new BrushModel()
            {
                colorx = 451,
                colory = 105,
                colorw = 165,
                colorh = 103
            };
            lBrushModels.Add(brushModel3);
            BrushModel brushModel4 = new BrushModel()
            {
                colorx = 451,
                colory = 354,
                colorw = 165,
                colorh = 103
            };
            lBrushModels.Add(brushModel4);
            BrushModel brushModel5 = new BrushModel()
            {
                colorx = 451,
                colory = 607,
                colorw = 165,
                colorh = 103
            };
            lBrushModels.Add(brushModel5);
            BrushModel brushModel6 = new BrushModel()
            {
                colorx = 451,
                colory = 855,
                colorw = 165,
                colorh = 103
            };
            lBrushModels.Add(brushModel6);
            // The x 639 column: eight boxes about 124 apart (105, 228, 352, ...), leaving gaps for
            // GetDisi1's boxes at 161, 282, 408, ....
            BrushModel brushModel7 = new BrushModel()
            {
                colorx = 639,
                colory = 105,
                colorw = 165,
                colorh = 48.8f
            };
            lBrushModels.Add(brushModel7);
            BrushModel brushModel8 = new BrushModel()
            {
                colorx = 639,
                colory = 228,
                colorw = 165,
                colorh = 48.8f
            };
            lBrushModels.Add(brushModel8);
            BrushModel brushModel9 = new BrushModel()
            {
                colorx = 639,
                colory = 352,
                colorw = 165,
                colorh = 48.8f
            };
            lBrushModels.Add(brushModel9);
            BrushModel brushModel10 = new BrushModel()
            {
                colorx = 639,
                colory = 477,
                colorw = 165,
                colorh = 48.8f
            };
            lBrushModels.Add(brushModel10);
            BrushModel brushModel11 = new BrushModel()
            {
                colorx = 639,
                colory = 607,
                colorw = 165,
                colorh = 48.8f
            };
            lBrushModels.Add(brushModel11);
            BrushModel brushModel12 = new BrushModel()
            {
                colorx = 639,
                colory = 730,
                colorw = 165,
                colorh = 48.8f
            };
            lBrushModels.Add(brushModel12);
            BrushModel brushModel13 = new BrushModel()
            {
                colorx = 639,
                colory = 854,
                colorw = 165,
                colorh = 48.8f
            };
            lBrushModels.Add(brushModel13);
            BrushModel brushModel14 = new BrushModel()
            {
                colorx = 639,
                colory = 978,
                colorw = 165,
                colorh = 48.8f
            };
            lBrushModels.Add(brushModel14);
            return lBrushModels;
        }

        /// <summary>
        /// Same shape as GetErkek1 (15 boxes, same x, width and height per column) with y values
        /// moved into the gaps: index 0 spans 713..967 instead of 170..424, and the x 639 column
        /// starts at 161 instead of 105.
        /// </summary>
        public List<BrushModel> GetDisi1()
        {
            List<BrushModel> lBrushModels = new List<BrushModel>();
            // Index 0 is joined to GetBirinci1 by the x 43 segments ending at y 828. Its
            // YatayCizgiler stub at y 833 leads to ticks in GetErkek1's index 2 (606..834) and
            // this list's index 2 (855..1083).
            BrushModel brushModel1 = new BrushModel()
            {
                colorx = 69,
                colory = 713,
                colorw = 165,
                colorh = 254
            };
            lBrushModels.Add(brushModel1);
            BrushModel brushModel = new BrushModel()
            {
                colorx = 257,
                colory = 352,
                colorw = 165,
                colorh = 228
            };
            lBrushModels.Add(brushModel);
            BrushModel brushModel2 = new BrushModel()
            {
                colorx = 257,
                colory = 855,
                colorw = 165,
                colorh = 228
            };
            lBrushModels.Add(brushModel2);
            BrushModel brushModel3 = new BrushModel()
            {
                colorx = 451,
                colory = 232,
                colorw = 165,
                colorh = 103
            };
            lBrushModels.Add(brushModel3);
            BrushModel brushModel4 = new BrushModel()
            {
                colorx = 451,
                colory = 479,
                colorw = 165,
                colorh = 103
            };
            lBrushModels.Add(brushModel4);
            BrushModel brushModel5 = new BrushModel()
            {
                colorx = 451,
                colory = 732,
                colorw = 165,
                colorh = 103
            };
            lBrushModels.Add(brushModel5);
            BrushModel brushModel6 = new BrushModel()
            {
                colorx = 451,
                colory = 979,
                colorw = 165,
                colorh = 103
            };
            lBrushModels.Add(brushModel6);
            // The x 639 boxes sit at 161, 282, 408, 530, 661, 784, 908 and 1032, each 53 to 56
            // below a GetErkek1 box. With a height of 48.8, that leaves at least 4.2 between
            // neighbours.
            BrushModel brushModel7 = new BrushModel()
            {
                colorx = 639,
                colory = 161,
                colorw = 165,
                colorh = 48.8f
            };
            lBrushModels.Add(brushModel7);
            BrushModel brushModel8 = new BrushModel()
            {
                colorx = 639,
                colory = 282,
                colorw = 165,
                colorh = 48.8f
            };
            lBrushModels.Add(brushModel8);
            BrushModel brushModel9 = new BrushModel()
            {
                colorx = 639,
                colory = 408,
                colorw = 165,
                colorh = 48.8f
            };
            lBrushModels.Add(brushModel9);
            BrushModel brushModel10 = new BrushModel()
            {
                colorx = 639,
                colory = 530,
                colorw = 165,
                colorh = 48.8f
            };
            lBrushModels.Add(brushModel10);
            BrushModel brushModel11 = new BrushModel()
            {
                colorx = 639,
                colory = 661,
                colorw = 165,
                colorh = 48.8f
            };
            lBrushModels.Add(brushModel11);
            BrushModel brushModel12 = new BrushModel()
            {
                colorx = 639,
                colory = 784,
                colorw = 165,
                colorh = 48.8f
            };
            lBrushModels.Add(brushModel12);
            BrushModel brushModel13 = new BrushModel()
            {
                colorx = 639,
                colory = 908,
                colorw = 165,
                colorh = 48.8f
            };
            lBrushModels.Add(brushModel13);
            BrushModel brushModel14 = new BrushModel()
            {
                colorx = 639,
                colory = 1032,
                colorw = 165,
                colorh = 48.8f
            };
            lBrushModels.Add(brushModel14);
            return lBrushModels;
        }

        /// <summary>
        /// Returns 60 two-point segments, horizontal and vertical, as integer Points in the same
        /// space as the boxes. There are four bands, one per column gap, with 4, 8, 16 and 32
        /// segments. From band 2 on, each group of four is a stub out of a parent's right side, a
        /// vertical spine and two short ticks into one box of each list in the next column.
        /// </summary>
        public List<Point[]> YatayCizgiler()
        {
            List<Point[]> lpars = new List<Point[]>();
            // Band 1 runs a vertical at x 43 from 314 down to 442, just under GetBirinci1's top at
            // 440, plus a tick to x 72, 3 into GetErkek1's index 0, which starts at 69. The second
            // pair mirrors it from 692, near GetBirinci1's bottom (694), down to y 828 on
            // GetDisi1's index 0.
            lpars.Add(new Point[] { new Point(43, 314), new Point(43, 442) });
            lpars.Add(new Point[] { new Point(43, 314), new Point(72, 314) });
            lpars.Add(new Point[] { new Point(43, 692), new Point(43, 828) });
            lpars.Add(new Point[] { new Point(43, 828), new Point(72, 828) });

            // In band 2, stubs start at x 229, 5 inside the x 69 boxes' right edge (234). The
            // spine is at x 247 and the ticks stop at 260, 3 into the x 257 column. For the upper
            // parent, ticks at y 172 and 428 land in the boxes spanning 105..333 and 352..580.
            lpars.Add(new Point[] { new Point(229, 314), new Point(247, 314) });
            lpars.Add(new Point[] { new Point(247, 172), new Point(247, 428) });
            lpars.Add(new Point[] { new Point(247, 428), new Point(260, 428) });
            lpars.Add(new Point[] { new Point(247, 172), new Point(260, 172) });
            lpars.Add(new Point[] { new Point(229, 833), new Point(247, 833) });
            lpars.Add(new Point[] { new Point(247, 714), new Point(261, 714) });
            lpars.Add(new Point[] { new Point(247, 714), new Point(247, 971) });
            lpars.Add(new Point[] { new Point(247, 971), new Point(260, 971) });

            // Band 3 repeats the pattern from x 420 (the x 257 boxes end at 422) via a spine at x
            // 440 to 453 (column at 451), once per x 257 box; for example, the stub at y 220 feeds
            // ticks at 160 and 286, inside the boxes starting at 105 and 232.
            lpars.Add(new Point[] { new Point(420, 220), new Point(440, 220) });
            lpars.Add(new Point[] { new Point(440, 160), new Point(453, 160) });
            lpars.Add(new Point[] { new Point(440, 160), new Point(440, 286) });
            lpars.Add(new Point[] { new Point(440, 286), new Point(453, 286) });
            lpars.Add(new Point[] { new Point(420, 468), new Point(440, 468) });
            lpars.Add(new Point[] { new Point(440, 408), new Point(453, 408) });
            lpars.Add(new Point[] { new Point(440, 408), new Point(440, 534) });
            lpars.Add(new Point[] { new Point(440, 534), new Point(453, 534) });
            lpars.Add(new Point[] { new Point(420, 716), new Point(440, 716) });
            lpars.Add(new Point[] { new Point(440, 656), new Point(453, 656) });
            lpars.Add(new Point[] { new Point(440, 656), new Point(440, 782) });
            lpars.Add(new Point[] { new Point(440, 782), new Point(453, 782) });
            lpars.Add(new Point[] { new Point(420, 964), new Point(440, 964) });
            lpars.Add(new Point[] { new Point(440, 904), new Point(453, 904) });
            lpars.Add(new Point[] { new Point(440, 904), new Point(440, 1030) });
            lpars.Add(new Point[] { new Point(440, 1030), new Point(453, 1030) });

            // Band 4 holds eight connectors from x 613 (the x 451 boxes end at 616) via a spine at
            // x 628 to 641 (column at 639), with ticks about 27 above and below each stub; for
            // example, stub 157 feeds ticks 130 and 184, inside the boxes 105..153.8 and
            // 161..209.8.
            lpars.Add(new Point[] { new Point(613, 157), new Point(628, 157) });
            lpars.Add(new Point[] { new Point(628, 130), new Point(641, 130) });
            lpars.Add(new Point[] { new Point(628, 130), new Point(628, 184) });
            lpars.Add(new Point[] { new Point(628, 184), new Point(641, 184) });

            lpars.Add(new Point[] { new Point(613, 286), new Point(628, 286) });
            lpars.Add(new Point[] { new Point(628, 259), new Point(641, 259) });
            lpars.Add(new Point[] { new Point(628, 259), new Point(628, 313) });
            lpars.Add(new Point[] { new Point(628, 313), new Point(641, 313) });

            lpars.Add(new Point[] { new Point(613, 405), new Point(628, 405) });
            lpars.Add(new Point[] { new Point(628, 378), new Point(641, 378) });
            lpars.Add(new Point[] { new Point(628, 378), new Point(628, 432) });
            lpars.Add(new Point[] { new Point(628, 432), new Point(641, 432) });

            lpars.Add(new Point[] { new Point(613, 529), new Point(628, 529) });
            lpars.Add(new Point[] { new Point(628, 502), new Point(641, 502) });
            lpars.Add(new Point[] { new Point(628, 502), new Point(628, 555) });
            lpars.Add(new Point[] { new Point(628, 555), new Point(641, 555) });

            lpars.Add(new Point[] { new Point(613, 658), new Point(628, 658) });
            lpars.Add(new Point[] { new Point(628, 630), new Point(641, 630) });
            lpars.Add(new Point[] { new Point(628, 630), new Point(628, 685) });
            lpars.Add(new Point[] { new Point(628, 685), new Point(641, 685) });

            lpars.Add(new Point[] { new Point(613, 782), new Point(628, 782) });
            lpars.Add(new Point[] { new Point(628, 754), new Point(641, 754) });
            lpars.Add(new Point[] { new Point(628, 754), new Point(628, 809) });
            lpars.Add(new Point[] { new Point(628, 809), new Point(641, 809) });

            lpars.Add(new Point[] { new Point(613, 906), new Point(628, 906) });
            lpars.Add(new Point[] { new Point(628, 878), new Point(641, 878) });
            lpars.Add(new Point[] { new Point(628, 878), new Point(628, 933) });
            lpars.Add(new Point[] { new Point(628, 933), new Point(641, 933) });

            // Last connector: ticks 1003 and 1058 fall in the final boxes of both lists
            // (978..1026.8 and 1032..1080.8). Nothing here is computed from the boxes, so every
            // moved box needs its segments edited too.
            lpars.Add(new Point[] { new Point(613, 1031), new Point(628, 1031) });
            lpars.Add(new Point[] { new Point(628, 1003), new Point(641, 1003) });
            lpars.Add(new Point[] { new Point(628, 1003), new Point(628, 1058) });
            lpars.Add(new Point[] { new Point(628, 1058), new Point(641, 1058) });
            return lpars;
        }

        /// <summary>
        /// Returns 31 points with only colorx and colory set, one per box of GetBirinci1 (1),
        /// GetErkek1 (15) and GetDisi1 (15). Each point lies near its box's top-right corner, about
        /// 19 left of the right edge: 161 = 15 + 165 - 19, and 597 = 451 + 165 - 19. The order is
        /// by column, then top to bottom, so the two lists alternate and a point's index matches
        /// neither list's index.
        /// </summary>
        public List<BrushModel> GetColors()
        {
            List<BrushModel> lBrushModels1 = new List<BrushModel>();
            BrushModel item = new BrushModel()
            {
                colorx = 161,
                colory = 441
            };
            lBrushModels1.Add(item);
            // For the x 69 boxes, 170.3 matches GetErkek1's index 0 top (170) and 713 matches
            // GetDisi1's.
            item = new BrushModel()
            {
                colorx = 215,
                colory = 170.3f
            };
            lBrushModels1.Add(item);
            item = new BrushModel()
            {
                colorx = 215,
                colory = 713
            };
            lBrushModels1.Add(item);
            // For the x 257 column, 107, 355, 608 and 856 are each 1 to 3 below the box tops 105,
            // 352, 606 and 855.
            item = new BrushModel()
            {
                colorx = 404,
                colory = 107
            };
            lBrushModels1.Add(item);
            item = new BrushModel()
            {
                colorx = 404,
                colory = 355
            };
            lBrushModels1.Add(item);
            item = new BrushModel()
            {
                colorx = 404,
                colory = 608
            };
            lBrushModels1.Add(item);
            item = new BrushModel()
            {
                colorx = 404,
                colory = 856
            };
            lBrushModels1.Add(item);
            // For the x 451 column, eight points alternate between the lists: 107 (GetErkek1),
            // 232.3 (GetDisi1), 355.5 (GetErkek1), 480.4 (GetDisi1), and so on.
            item = new BrushModel()
            {
                colorx = 597,
                colory = 107
            };
            lBrushModels1.Add(item);
            item = new BrushModel()
            {
                colorx = 597,
                colory = 232.3f
            };
            lBrushModels1.Add(item);
            item = new BrushModel()
            {
                colorx = 597,
                colory = 355.5f
            };
            lBrushModels1.Add(item);
            item = new BrushModel()
            {
                colorx = 597,
                colory = 480.4f
            };
            lBrushModels1.Add(item);
            item = new BrushModel()
            {
                colorx = 597,
                colory = 608
            };
            lBrushModels1.Add(item);
            item = new BrushModel()
            {
                colorx = 597,
                colory = 733.5f
            };
            lBrushModels1.Add(item);
            item = new BrushModel()
            {
                colorx = 597,
                colory = 856.4f
            };
            lBrushModels1.Add(item);
            item = new BrushModel()
            {
                colorx = 597,
                colory = 981
            };
            lBrushModels1.Add(item);
            // For the x 639 column, sixteen points sit at x 784.9, 19.1 left of the boxes' right
            // edge at 804 (639 + 165); y runs 106.9, 162.6, 230.8, ..., alternating GetErkek1 and
            // GetDisi1 tops.
            item = new BrushModel()
            {
                colorx = 784.9f,
                colory = 106.9f
            };
            lBrushModels1.Add(item);
            item = new BrushModel()
            {
                colorx = 784.9f,
                colory = 162.6f
            };
            lBrushModels1.Add(item);

            item = new BrushModel()
            {
                colorx = 784.9f,
                colory = 230.8f
            };
            lBrushModels1.Add(item);
            item = new BrushModel()
            {
                colorx = 784.9f,
                colory = 285.4f
            };
            lBrushModels1.Add(item);
            item = new BrushModel()
            {
                colorx = 784.9f,
                colory = 355.5f
            };
            lBrushModels1.Add(item);
            item = new BrushModel()
            {
                colorx = 784.9f,
                colory = 410.5f
            };
            lBrushModels1.Add(item);
            item = new BrushModel()
            {
                colorx = 784.9f,
                colory = 478.7f
            };
            lBrushModels1.Add(item);
            item = new BrushModel()
            {
                colorx = 784.9f,
                colory = 533.7f
            };
            lBrushModels1.Add(item);
            item = new BrushModel()
            {
                colorx = 784.9f,
                colory = 608.8f
            };
            lBrushModels1.Add(item);
            item = new BrushModel()
            {
                colorx = 784.9f,
                colory = 663.8f
            };
            lBrushModels1.Add(item);
            item = new BrushModel()
            {
                colorx = 784.9f,
                colory = 731.5f
            };
            lBrushModels1.Add(item);
            item = new BrushModel()
            {
                colorx = 784.9f,
                colory = 785.8f
            };
            lBrushModels1.Add(item);
            item = new BrushModel()
            {
                colorx = 784.9f,
                colory = 856.6f
            };
            lBrushModels1.Add(item);
            item = new BrushModel()
            {
                colorx = 784.9f,
                colory = 909.6f
            };
            lBrushModels1.Add(item);
            item = new BrushModel()
            {
                colorx = 784.9f,
                colory = 979.6f
            };
            lBrushModels1.Add(item);
            // Last point; y 1034.4 belongs to GetDisi1's final box, which starts at 1032.
            item = new BrushModel()
            {
                colorx = 784.9f,
                colory = 1034.4f
            };
            lBrushModels1.Add(item);
            return lBrushModels1;
        }
    }
}
