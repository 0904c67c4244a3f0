// Stand-in for the Xceed Chart library (Xceed.Chart.Core.ImageExport): draws the chart into a bitmap and saves it.
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.Windows.Forms;

namespace Xceed.Chart.Core
{
    public class ImageExport
    {
        private readonly ChartControl owner;
        internal ImageExport(ChartControl owner) { this.owner = owner; }

        internal Bitmap CreateBitmap(Size size)
        {
            var bmp = new Bitmap(Math.Max(1, size.Width), Math.Max(1, size.Height), PixelFormat.Format32bppArgb);
            using (Graphics g = Graphics.FromImage(bmp))
                owner.Draw(g, new Rectangle(Point.Empty, bmp.Size));
            return bmp;
        }

        /// <summary>
        /// The pixelFormat and transparent arguments are ignored in this stub: the bitmap is always
        /// 32-bit ARGB and is drawn as the control draws it. The library's export applies both.
        /// </summary>
        public void SaveToImageFile(string fileName, Size size, PixelFormat pixelFormat, ImageFormat format, int quality, bool transparent)
        {
            using (Bitmap bmp = CreateBitmap(size))
            {
                if (format.Guid == ImageFormat.Jpeg.Guid)
                {
                    ImageCodecInfo codec = Array.Find(ImageCodecInfo.GetImageEncoders(), c => c.FormatID == ImageFormat.Jpeg.Guid);
                    var ps = new EncoderParameters(1);
                    ps.Param[0] = new EncoderParameter(System.Drawing.Imaging.Encoder.Quality, (long)quality);
                    bmp.Save(fileName, codec, ps);
                }
                else
                {
                    bmp.Save(fileName, format);
                }
            }
        }

        /// <summary>Asks for a file name and saves the chart in the format its extension names.</summary>
        public void ShowDialog()
        {
            using (var d = new SaveFileDialog { Filter = "PNG (*.png)|*.png|JPEG (*.jpg)|*.jpg|Bitmap (*.bmp)|*.bmp|GIF (*.gif)|*.gif|TIFF (*.tif)|*.tif" })
            {
                if (d.ShowDialog() != DialogResult.OK) return;
                ImageFormat f;
                switch (System.IO.Path.GetExtension(d.FileName).ToLowerInvariant())
                {
                    case ".jpg": case ".jpeg": f = ImageFormat.Jpeg; break;
                    case ".bmp": f = ImageFormat.Bmp; break;
                    case ".gif": f = ImageFormat.Gif; break;
                    case ".tif": case ".tiff": f = ImageFormat.Tiff; break;
                    default: f = ImageFormat.Png; break;
                }
                SaveToImageFile(d.FileName, owner.Size, PixelFormat.Format32bppArgb, f, 100, false);
            }
        }
    }
}
