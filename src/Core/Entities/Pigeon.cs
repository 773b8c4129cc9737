/*
 * Database entity for one pigeon owned by a user. The Uploading fields are NotMapped, so they
 * carry photo data in memory without becoming columns.
 */
using Newtonsoft.Json;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Core.Entities
{
    public class Pigeon
    {
        [Key]
        public int Id { get; set; }
        public string BrandNumber { get; set; }
        public string Owner { get; set; }
        /// <summary>
        /// Category and genus are optional references held as nullable ids, while Color, Father and
        /// Mother are plain text.
        /// </summary>
        public int? CategoryId { get; set; }
        public string Color { get; set; }
        public int? GenusId { get; set; }
        public string Year { get; set; }
        public string Father { get; set; }
        public string Mother { get; set; }
        public string Note { get; set; }
        public string Photo { get; set; }
        public int UserId { get; set; }
        /// <summary>
        /// JsonIgnore keeps the owning user out of serialized pigeons.
        /// </summary>
        [ForeignKey("UserId")]
        [JsonIgnore]
        public User User { get; set; }

        #region Uploading

        [NotMapped]
        public string PhotoBase64 { get; set; }

        [NotMapped]
        public string UploadPhotoPath { get; set; }
        [NotMapped]
        public byte[] UploadPhotoBytes { get; set; }

        [NotMapped]
        public string UploadPhotoName { get; set; }
        #endregion
    }
}
