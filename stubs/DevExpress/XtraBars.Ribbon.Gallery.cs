// Plain stand-in for the DevExpress.XtraBars.Ribbon.Gallery namespace (DevExpress WinForms suite,
// not served): gallery settings and groups are held as the code sets them.
using System;
using System.Drawing;
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;

namespace DevExpress.XtraBars.Ribbon.Gallery
{
    public enum ItemCheckMode { None, SingleCheck, SingleRadio, Multiple, SingleRadioInGroup, SingleCheckInGroup }
    public enum ShowScrollBar { Auto, Show, Hide, Hidden }

    /// <summary>
    /// In this stub these settings and groups are only stored and nothing draws the gallery, unlike
    /// DevExpress, where they decide how the gallery's items are laid out and painted.
    /// </summary>
    public class BaseGallery
    {
        public GalleryItemGroupCollection Groups { get; } = new GalleryItemGroupCollection();
        public bool AllowHoverImages { get; set; }
        public int ColumnCount { get; set; }
        public bool FixedHoverImageSize { get; set; }
        public Size ImageSize { get; set; }
        public ItemCheckMode ItemCheckMode { get; set; }
        public Locations ItemImageLocation { get; set; }
        public ShowScrollBar ShowScrollBar { get; set; }
        public bool ShowGroupCaption { get; set; } = true;
        public bool ShowItemText { get; set; }
        public bool AllowFilter { get; set; } = true;
        public int RowCount { get; set; }
        public GalleryAppearances Appearance { get; } = new GalleryAppearances();
        public ImageLayoutMode ItemImageLayout { get; set; }
        public SkinPaddingEdges ItemImagePadding { get; set; }
        public SkinPaddingEdges ItemTextPadding { get; set; }
    }

    public class StateAppearances
    {
        public AppearanceObject Normal { get; } = new AppearanceObject();
        public AppearanceObject Hovered { get; } = new AppearanceObject();
        public AppearanceObject Pressed { get; } = new AppearanceObject();
    }

    public class GalleryAppearances
    {
        public StateAppearances ItemCaptionAppearance { get; } = new StateAppearances();
        public StateAppearances ItemDescriptionAppearance { get; } = new StateAppearances();
    }

    public class StandaloneGallery : BaseGallery
    {
    }
}
