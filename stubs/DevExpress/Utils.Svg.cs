// Plain stand-in for the DevExpress.Utils.Svg namespace (DevExpress WinForms suite, not served):
// an SVG image is held as its bytes (a .resx gives it as a byte array); it is not drawn.
using System;
using System.ComponentModel;
using System.Globalization;
using System.IO;

namespace DevExpress.Utils.Svg
{
    [TypeConverter(typeof(SvgImageTypeConverter))]
    [Serializable]
    public class SvgImage
    {
        public SvgImage() { Data = new byte[0]; }
        public SvgImage(byte[] data) { Data = data ?? new byte[0]; }
        public SvgImage(Stream stream)
        {
            using (var ms = new MemoryStream()) { stream.CopyTo(ms); Data = ms.ToArray(); }
        }
        public byte[] Data { get; }
        public static SvgImage FromFile(string path) => new SvgImage(File.ReadAllBytes(path));
        public static SvgImage FromStream(Stream stream) => new SvgImage(stream);
    }

    public class SvgImageTypeConverter : TypeConverter
    {
        public override bool CanConvertFrom(ITypeDescriptorContext context, Type sourceType)
            => sourceType == typeof(byte[]) || base.CanConvertFrom(context, sourceType);
        public override object ConvertFrom(ITypeDescriptorContext context, CultureInfo culture, object value)
            => value is byte[] b ? new SvgImage(b) : base.ConvertFrom(context, culture, value);
        public override bool CanConvertTo(ITypeDescriptorContext context, Type destinationType)
            => destinationType == typeof(byte[]) || base.CanConvertTo(context, destinationType);
        public override object ConvertTo(ITypeDescriptorContext context, CultureInfo culture, object value, Type destinationType)
            => destinationType == typeof(byte[]) && value is SvgImage s ? s.Data : base.ConvertTo(context, culture, value, destinationType);
    }
}
