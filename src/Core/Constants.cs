/*
 * Holds shared settings for the API client and a fixed table that maps each pigeon level to its
 * parent level. BackupService reads ApiEndpoint and Token each time it builds a request.
 * PigeonParentLevel is a plain lookup list with no code of its own.
 */
using System.Collections.Generic;
using Domain.Models;

namespace Core
{
    public static class Constants
    {

        // Public cosntants
        public static string ApiEndpoint = "https://api.dalvitia.example/";
        /// <summary>
        /// Sent unchanged as the "Token" header on every backup and restore request, next to the
        /// per-account authentication headers.
        /// </summary>
        public static string Token = "YOUR_API_TOKEN";
        /// <summary>
        /// Each entry follows ParentLevel = PigeonLevel / 2 with integer division, so levels 2k and
        /// 2k+1 share parent k. For example, level 7 gives 7 / 2 = 3 and level 31 gives 15. The
        /// list covers levels 2 to 31, thirty entries, so a lookup for level 1 or for anything
        /// above 31 finds nothing. New rows must keep the same halving rule.
        /// </summary>
        public static List<PigeonParentLevelModel> PigeonParentLevel = new List<PigeonParentLevelModel>
            {
                new PigeonParentLevelModel{PigeonLevel =2,ParentLevel=1},
                new PigeonParentLevelModel{PigeonLevel =3,ParentLevel=1},
                new PigeonParentLevelModel{PigeonLevel =4,ParentLevel=2},
                new PigeonParentLevelModel{PigeonLevel =5,ParentLevel=2},
                new PigeonParentLevelModel{PigeonLevel =6,ParentLevel=3},
                new PigeonParentLevelModel{PigeonLevel =7,ParentLevel=3},
                  new PigeonParentLevelModel{PigeonLevel =8,ParentLevel=4},
                new PigeonParentLevelModel{PigeonLevel =9,ParentLevel=4},
                  new PigeonParentLevelModel{PigeonLevel =10,ParentLevel=5},
                new PigeonParentLevelModel{PigeonLevel =11,ParentLevel=5},
                  new PigeonParentLevelModel{PigeonLevel =12,ParentLevel=6},
                new PigeonParentLevelModel{PigeonLevel =13,ParentLevel=6},
                  new PigeonParentLevelModel{PigeonLevel =14,ParentLevel=7},
                new PigeonParentLevelModel{PigeonLevel =15,ParentLevel=7},
                  new PigeonParentLevelModel{PigeonLevel =16,ParentLevel=8},
                new PigeonParentLevelModel{PigeonLevel =17,ParentLevel=8},
                  new PigeonParentLevelModel{PigeonLevel =18,ParentLevel=9},
                new PigeonParentLevelModel{PigeonLevel =19,ParentLevel=9},
                  new PigeonParentLevelModel{PigeonLevel =20,ParentLevel=10},
                new PigeonParentLevelModel{PigeonLevel =21,ParentLevel=10},
                  new PigeonParentLevelModel{PigeonLevel =22,ParentLevel=11},
                new PigeonParentLevelModel{PigeonLevel =23,ParentLevel=11},
                  new PigeonParentLevelModel{PigeonLevel =24,ParentLevel=12},
                new PigeonParentLevelModel{PigeonLevel =25,ParentLevel=12},
                  new PigeonParentLevelModel{PigeonLevel =26,ParentLevel=13},
                new PigeonParentLevelModel{PigeonLevel =27,ParentLevel=13},
                  new PigeonParentLevelModel{PigeonLevel =28,ParentLevel=14},
                new PigeonParentLevelModel{PigeonLevel =29,ParentLevel=14},
                  new PigeonParentLevelModel{PigeonLevel =30,ParentLevel=15},
                new PigeonParentLevelModel{PigeonLevel =31,ParentLevel=15},
            };
    }
}
