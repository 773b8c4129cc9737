/*
 * A box given by four floats: colorx, colory, colorw and colorh.
 */
namespace Pedigre.Models
{
    public class BrushModel
    {
        public float colorx { get; set; }
        public float colory { get; set; }
        public float colorw { get; set; }
        public float colorh { get; set; }
    }
}
