/*
 * Database entity for an account that inherits the machine fields of Computer, so each user row
 * also carries one machine's identifiers. The photo-upload fields and Password are NotMapped and
 * are never stored as columns.
 */
using Core.Models;
using Domain.Enums;
using Newtonsoft.Json;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Core.Entities
{
    public class User : Computer
    {
        [Key]
        public int Id { get; set; }
        public string Name { get; set; }
        public string Address { get; set; }
        public string Phone { get; set; }
        public string Email { get; set; }
        public string Web { get; set; }
        public string Photo { get; set; }
        public string Hash { get; set; }
        public ProductPurchaseState ProductPurchaseState { get; set; }
        public string PurchaseToken { get; set; }
        public string PhoneSerialNumber { get; set; }
        /// <summary>
        /// Because it is NotMapped, a value set here lives only on the object and is not among the
        /// mapped columns.
        /// </summary>
        [NotMapped]
        public string Password { get; set; }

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
