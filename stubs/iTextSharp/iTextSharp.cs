// STAND-IN for iTextSharp 5, which no registry serves. It holds the iTextSharp 5 members the
// supervisor's PDF exports call and hands every one on to iTextSharp.LGPLv2.Core (the 4.1.6 API),
// which writes the PDF.
extern alias lgpl;

namespace iTextSharp.text
{
    using System.IO;
    using L = lgpl::iTextSharp.text;

    public interface IElement
    {
    }

    /// <summary>The package's element behind each of these.</summary>
    internal interface IInterno
    {
        L.IElement Elemento { get; }
    }

    public class Rectangle
    {
        internal readonly L.Rectangle Interno;

        internal Rectangle(L.Rectangle interno)
        {
            Interno = interno;
        }

        public float Width { get { return Interno.Width; } }
        public float Height { get { return Interno.Height; } }

        public Rectangle Rotate()
        {
            return new Rectangle(Interno.Rotate());
        }
    }

    public static class PageSize
    {
        public static Rectangle A4 { get { return new Rectangle(L.PageSize.A4); } }
    }

    public class BaseColor
    {
        internal readonly L.BaseColor Interno;

        public BaseColor(int red, int green, int blue)
        {
            Interno = new L.BaseColor(red, green, blue);
        }

        public static readonly BaseColor BLUE = new BaseColor(0, 0, 255);
    }

    public class Font
    {
        public enum FontFamily
        {
            COURIER = 0,
            HELVETICA = 1,
            TIMES_ROMAN = 2,
            SYMBOL = 3,
            ZAPFDINGBATS = 4,
            UNDEFINED = -1,
        }

        internal readonly L.Font Interno;

        public Font(FontFamily family, float size)
        {
            Interno = new L.Font((int)family, size);
        }
    }

    public class Phrase : IElement, IInterno
    {
        internal readonly L.Phrase Interno;

        public Phrase(string str, Font font)
            : this(new L.Phrase(str, font.Interno))
        {
        }

        internal Phrase(L.Phrase interno)
        {
            Interno = interno;
        }

        L.IElement IInterno.Elemento { get { return Interno; } }
    }

    public class Paragraph : Phrase
    {
        public Paragraph(string str, Font font)
            : base(new L.Paragraph(str, font.Interno))
        {
        }
    }

    public class Image : IElement, IInterno
    {
        internal readonly L.Image Interno;

        private Image(L.Image interno)
        {
            Interno = interno;
        }

        /// <summary>The picture, as PNG, with the given color as its transparent one.</summary>
        public static Image GetInstance(System.Drawing.Image image, BaseColor color)
        {
            // This stub never reads the color argument: the picture goes over as PNG with its own
            // transparency. iTextSharp instead uses a non-null color to replace the transparent
            // pixels.
            using (var png = new MemoryStream())
            {
                image.Save(png, System.Drawing.Imaging.ImageFormat.Png);
                return new Image(L.Image.GetInstance(png.ToArray()));
            }
        }

        public float Width { get { return Interno.Width; } }
        public float Height { get { return Interno.Height; } }

        public void SetAbsolutePosition(float absoluteX, float absoluteY)
        {
            Interno.SetAbsolutePosition(absoluteX, absoluteY);
        }

        L.IElement IInterno.Elemento { get { return Interno; } }
    }

    public class Document : System.IDisposable
    {
        internal readonly L.Document Interno;

        public Document(Rectangle pageSize, float marginLeft, float marginRight, float marginTop, float marginBottom)
        {
            Interno = new L.Document(pageSize.Interno, marginLeft, marginRight, marginTop, marginBottom);
        }

        public Rectangle PageSize { get { return new Rectangle(Interno.PageSize); } }

        public bool SetPageSize(Rectangle pageSize)
        {
            return Interno.SetPageSize(pageSize.Interno);
        }

        public void Open()
        {
            Interno.Open();
        }

        public void Close()
        {
            Interno.Close();
        }

        public bool Add(IElement element)
        {
            // Only this stub's own Phrase, Paragraph, Image and PdfPTable carry a package element.
            // Any other IElement therefore throws InvalidCastException here, unlike iTextSharp,
            // whose Document.Add takes any IElement.
            return Interno.Add(((IInterno)element).Elemento);
        }

        public bool AddAuthor(string author)
        {
            return Interno.AddAuthor(author);
        }

        public bool AddCreator(string creator)
        {
            return Interno.AddCreator(creator);
        }

        public void Dispose()
        {
            Close();
        }
    }
}

namespace iTextSharp.text.pdf
{
    using System.IO;
    using iTextSharp.text;
    using L = lgpl::iTextSharp.text;

    public class PdfWriter
    {
        private readonly L.pdf.PdfWriter interno;

        private PdfWriter(L.pdf.PdfWriter interno)
        {
            this.interno = interno;
        }

        public static PdfWriter GetInstance(Document document, Stream os)
        {
            return new PdfWriter(L.pdf.PdfWriter.GetInstance(document.Interno, os));
        }

        public PdfContentByte DirectContent { get { return new PdfContentByte(interno.DirectContent); } }
    }

    public class PdfContentByte
    {
        private readonly L.pdf.PdfContentByte interno;

        internal PdfContentByte(L.pdf.PdfContentByte interno)
        {
            this.interno = interno;
        }

        public void AddImage(Image image)
        {
            interno.AddImage(image.Interno);
        }
    }

    public class PdfPTable : IElement, IInterno
    {
        private readonly L.pdf.PdfPTable interno;

        public PdfPTable(int numColumns)
        {
            interno = new L.pdf.PdfPTable(numColumns);
        }

        public void AddCell(Phrase phrase)
        {
            interno.AddCell(phrase.Interno);
        }

        public void SetWidths(int[] relativeWidths)
        {
            interno.SetWidths(relativeWidths);
        }

        L.IElement IInterno.Elemento { get { return interno; } }
    }
}
