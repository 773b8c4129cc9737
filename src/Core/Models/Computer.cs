/*
 * Describes a machine through string properties, one of which, WindowsAuthenticationCode, is
 * computed and never stored.
 */
using System.ComponentModel.DataAnnotations.Schema;

namespace Core.Models
{
    public class Computer
    {
        public string SerialNumber { get; set; }
        public string Model { get; set; }
        public string SystemName { get; set; }
        public string Manufacturer { get; set; }
        public string ProcessorNameString { get; set; }
        public string MacAddress { get; set; }
        public string HardDriveSerial { get; set; }
        [NotMapped]
        public string WindowsAuthenticationCode
        {
            // Joins six fields with no separator and leaves out HardDriveSerial. A null field adds
            // nothing, so "A" + null + "C" gives "AC".
            get { return SerialNumber + Model + SystemName + Manufacturer + ProcessorNameString + MacAddress; }
        }
    }
}
