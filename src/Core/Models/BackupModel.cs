/*
 * Bundles lists of pigeon and color entities into a single object.
 */
using Core.Entities;
using System.Collections.Generic;

namespace Core.Models
{
    public class BackupModel
    {
        public List<Pigeon> Pigeons { get; set; }
        public List<Color> Colors { get; set; }
    }
}
