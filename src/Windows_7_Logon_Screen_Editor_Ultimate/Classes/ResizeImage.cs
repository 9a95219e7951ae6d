/*
 * Turns a picture into the logon background Windows 7 takes: scaled to the primary screen and
 * encoded as a JPEG of at most 256 KB. With custom quality on in Config.dat it is encoded at that
 * quality; otherwise the quality steps down from 100 by 10 until the JPEG fits.
 */
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Windows.Forms;

namespace Windows_7_Logon_Screen_Editor_Ultimate.Classes
{
    class ResizeImage
    {
        public MemoryStream resizeImageToPropperSizeAndSave(string path)
        {
            Bitmap resized;
            using (FileStream file = new FileStream(path, FileMode.Open, FileAccess.Read))
            using (Image source = Image.FromStream(file))
            {
                resized = new Bitmap(source, Screen.PrimaryScreen.Bounds.Size);
            }
            Settingsclass settings = new Settingsclass();
            if (settings.GetCustomImageQuality())
            {
                return SaveJpeg(resized, settings.GetCustomImageQualityValue());
            }
            MemoryStream stream = null;
            for (long quality = 100; quality >= 0; quality -= 10)
            {
                stream = SaveJpeg(resized, quality);
                if (stream.Length <= 256 * 1024)
                {
                    break;
                }
            }
            return stream;
        }

        private MemoryStream SaveJpeg(Image image, long quality)
        {
            ImageCodecInfo jpeg = null;
            foreach (ImageCodecInfo codec in ImageCodecInfo.GetImageEncoders())
            {
                if (codec.MimeType == "image/jpeg")
                {
                    jpeg = codec;
                }
            }
            EncoderParameters parameters = new EncoderParameters(1);
            parameters.Param[0] = new EncoderParameter(Encoder.Quality, quality);
            MemoryStream stream = new MemoryStream();
            image.Save(stream, jpeg, parameters);
            return stream;
        }
    }
}
