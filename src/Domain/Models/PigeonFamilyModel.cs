/*
 * Data shapes for the pigeon family lookup. PigeonFamilyModel is the type that
 * PigeonDatabase.GetFamily deserializes the server's envelope content into, one Pigeon per
 * numbered property. PigeonParentLevelModel pairs two integer levels.
 */
using Core.Entities;

namespace Domain.Models {
    /// <summary>
    /// Newtonsoft.Json fills these 46 slots by matching JSON property names. A slot with no
    /// matching key, or with an explicit null, stays null, so readers must null-check each slot
    /// rather than expect a full set.
    /// </summary>
    public class PigeonFamilyModel {
        /// <summary>
        /// The slot names are the JSON contract: renaming one means it is no longer filled from the
        /// server content.
        /// </summary>
        public Pigeon Pigeon1 { get; set; }
        public Pigeon Pigeon2 { get; set; }
        public Pigeon Pigeon3 { get; set; }
        public Pigeon Pigeon4 { get; set; }
        public Pigeon Pigeon5 { get; set; }
        public Pigeon Pigeon6 { get; set; }
        public Pigeon Pigeon7 { get; set; }
        public Pigeon Pigeon8 { get; set; }
        public Pigeon Pigeon9 { get; set; }
        public Pigeon Pigeon10 { get; set; }
        public Pigeon Pigeon11 { get; set; }
        public Pigeon Pigeon12 { get; set; }
        public Pigeon Pigeon13 { get; set; }
        public Pigeon Pigeon14 { get; set; }
        public Pigeon Pigeon15 { get; set; }
        public Pigeon Pigeon16 { get; set; }
        public Pigeon Pigeon17 { get; set; }
        public Pigeon Pigeon18 { get; set; }
        public Pigeon Pigeon19 { get; set; }
        public Pigeon Pigeon20 { get; set; }
        public Pigeon Pigeon21 { get; set; }
        public Pigeon Pigeon22 { get; set; }
        public Pigeon Pigeon23 { get; set; }
        public Pigeon Pigeon24 { get; set; }
        public Pigeon Pigeon25 { get; set; }
        public Pigeon Pigeon26 { get; set; }
        public Pigeon Pigeon27 { get; set; }
        public Pigeon Pigeon28 { get; set; }
        public Pigeon Pigeon29 { get; set; }
        public Pigeon Pigeon30 { get; set; }
        public Pigeon Pigeon31 { get; set; }
        public Pigeon Pigeon32 { get; set; }
        public Pigeon Pigeon33 { get; set; }
        public Pigeon Pigeon34 { get; set; }
        public Pigeon Pigeon35 { get; set; }
        public Pigeon Pigeon36 { get; set; }
        public Pigeon Pigeon37 { get; set; }
        public Pigeon Pigeon38 { get; set; }
        public Pigeon Pigeon39 { get; set; }
        public Pigeon Pigeon40 { get; set; }
        public Pigeon Pigeon41 { get; set; }
        public Pigeon Pigeon42 { get; set; }
        public Pigeon Pigeon43 { get; set; }
        public Pigeon Pigeon44 { get; set; }
        public Pigeon Pigeon45 { get; set; }
        public Pigeon Pigeon46 { get; set; }
    }

    /// <summary>
    /// Two independent integer levels. Both default to 0 when the JSON or the caller leaves them
    /// unset, so a 0 cannot be told apart from a missing value.
    /// </summary>
    public class PigeonParentLevelModel {
        public int PigeonLevel { get; set; }
        public int ParentLevel { get; set; }
    }
}
