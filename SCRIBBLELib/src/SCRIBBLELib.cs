/*
 * Declares the managed view of a COM image viewer component so that .NET code can call it.
 * _DImageViewer lists the component's methods as a dispatch interface: each call is routed through
 * IDispatch::Invoke using the number in its DispId attribute, not through a vtable slot.
 * ImageViewer inherits every member and reuses the same GUID. Strings are marshalled as BSTRs, and
 * colours travel as OLE_COLOR values held in a uint. The two enums supply fixed integer constants.
 */
namespace SCRIBBLELib
{
    using System;
    using System.Runtime.InteropServices;

    /// <summary>MOUSE_TRACKMODE</summary>
    public enum MOUSE_TRACKMODE
    {
        /// <summary>
        /// Every value is assigned explicitly, so reordering or inserting members never changes the
        /// integer that an existing name stands for.
        /// </summary>
        DefaultMode = 0,
        SelectionRectMode = 1,
        NoSelectionRectMode = 2,
        NormalMode = 3,
        LeftPanOnly = 4,
    }

    /// <summary>TIF_COMPRESSION</summary>
    public enum TIF_COMPRESSION
    {
        /// <summary>
        /// As in MOUSE_TRACKMODE, each constant is numbered explicitly from 0, so the integer that
        /// a name produces stays the same if members are moved.
        /// </summary>
        CompressionLZW = 0,
        CompressionCCITT3 = 1,
        CompressionCCITT4 = 2,
        CompressionRle = 3,
        CompressionNone = 4,
    }

    /// <summary>
    /// ComImport means the runtime supplies no implementation and only describes a COM interface
    /// identified by the GUID. InterfaceIsIDispatch makes every call late-bound through IDispatch.
    /// FHidden and FDispatchable are type library flags that hide the interface from browsers and
    /// mark it as dispatch-callable.
    /// </summary>
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    [Guid("C9460281-3EED-11D0-A647-00A0C91EF7B9")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DImageViewer
    {
        /// <summary>
        /// DispIds here run without gaps from 45 to 125. Invoke selects the method by this number
        /// alone, so a member can be renamed safely, but changing a DispId makes the call reach a
        /// different method of the component.
        /// </summary>
        [DispId(45)]
        void Rotate90();
        [DispId(46)]
        short Save([MarshalAs(UnmanagedType.BStr)] string strFileName, [MarshalAs(UnmanagedType.BStr)] string strFileType);
        [DispId(47)]
        short GetHorzScrollBarPos();
        [DispId(48)]
        short GetVertScrollBarPos();
        [DispId(49)]
        void SetScrollBarPos(short x, short y);
        [DispId(50)]
        short PrintImage(bool bShow);
        /// <summary>
        /// OLE_COLOR packs an RGB colour as 0x00BBGGRR, so pure red is 0x000000FF and pure blue is
        /// 0x00FF0000. A high byte of 0x80 selects a system colour instead.
        /// </summary>
        [DispId(51)]
        void SetBackgroundColor([ComAliasName("stdole.OLE_COLOR")] uint bgColor);
        [DispId(52)]
        void Redraw();
        [DispId(53)]
        short LoadMultiPage([MarshalAs(UnmanagedType.BStr)] string strFileName, short iPage);
        [DispId(54)]
        short GetTotalPage();
        [DispId(55)]
        short SaveBySize([MarshalAs(UnmanagedType.BStr)] string strFileName, [MarshalAs(UnmanagedType.BStr)] string strFileType, short iUserWidth, short iUserHeight);
        [DispId(56)]
        void Rotate180();
        /// <summary>
        /// The picture object is returned as a COM interface pointer wrapped in the stdole
        /// StdPicture type, not as a System.Drawing image.
        /// </summary>
        [DispId(57)]
        [return: MarshalAs(UnmanagedType.Interface)]
        stdole.StdPicture Copy2PictureBox();
        /// <summary>
        /// The bitmap handle comes back as a 32-bit int. To use it with System.Drawing, wrap it
        /// first, for example Image.FromHbitmap(new IntPtr(value)).
        /// </summary>
        [DispId(58)]
        int Copy2HBITMAP();
        [DispId(59)]
        bool Copy2Clipboard();
        [DispId(60)]
        short PrintImage2Printer([MarshalAs(UnmanagedType.BStr)] string strPrintName);
        [DispId(61)]
        bool AddTIF([MarshalAs(UnmanagedType.BStr)] string strFileName);
        [DispId(62)]
        bool SaveTIF([MarshalAs(UnmanagedType.BStr)] string strFileName);
        [DispId(63)]
        short GetTIFCount();
        [DispId(64)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetTIFFileName(short iIndex);
        [DispId(65)]
        bool RemoveTIF(short iIndex);
        [DispId(66)]
        void RemoveAllTIF();
        [DispId(67)]
        short ExportTIF([MarshalAs(UnmanagedType.BStr)] string strInputFile, [MarshalAs(UnmanagedType.BStr)] string strOutputFile, [MarshalAs(UnmanagedType.BStr)] string strFileType, short iPageNo);
        [DispId(68)]
        short Image2PDF([MarshalAs(UnmanagedType.BStr)] string strSourceFile, [MarshalAs(UnmanagedType.BStr)] string strPDFFile);
        [DispId(69)]
        void Rotate270();
        [DispId(70)]
        void Rotate(short iValue);
        [DispId(71)]
        bool PasteFromClipboard();
        [DispId(72)]
        void DrawText(short iXPos, short iYPos, [MarshalAs(UnmanagedType.BStr)] string strText);
        [DispId(73)]
        void SetHashBrushValue(short iBrushStyle, [ComAliasName("stdole.OLE_COLOR")] uint clrForeColor, [ComAliasName("stdole.OLE_COLOR")] uint clrBackColor);
        [DispId(74)]
        void SetOutlineTextBackColor([ComAliasName("stdole.OLE_COLOR")] uint clrBack);
        [DispId(75)]
        void SetOutlineTextBorderColor([ComAliasName("stdole.OLE_COLOR")] uint clrBorder);
        [DispId(76)]
        void SetTextureBrushImage([MarshalAs(UnmanagedType.BStr)] string strImage);
        /// <summary>
        /// Any COM-visible object can be passed here. The marshaller hands the component its
        /// IUnknown pointer, and the component decides which interface to query for.
        /// </summary>
        [DispId(77)]
        bool ReadBinary([MarshalAs(UnmanagedType.IUnknown)] object pField);
        /// <summary>
        /// Marshalled the same way as ReadBinary, with the object crossing as its IUnknown pointer.
        /// </summary>
        [DispId(78)]
        bool WriteBinary([MarshalAs(UnmanagedType.IUnknown)] object pField);
        [DispId(79)]
        void ImportFromPictureBox([MarshalAs(UnmanagedType.Interface)] stdole.StdPicture pic);
        [DispId(80)]
        void AddBorder(short iBorderWidth, [ComAliasName("stdole.OLE_COLOR")] uint clrBorder);
        [DispId(81)]
        void AddGradientBorder(short iBorderWidth, [ComAliasName("stdole.OLE_COLOR")] uint clrColor1, [ComAliasName("stdole.OLE_COLOR")] uint clrColor2, short iGradientMode);
        [DispId(82)]
        void DrawImage(short iXPos, short iYPos, [MarshalAs(UnmanagedType.BStr)] string strImageFile, [ComAliasName("stdole.OLE_COLOR")] uint clrTranColor, short iAlphaValue);
        [DispId(83)]
        short GetExifTagsCount();
        [DispId(84)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetExifTagsName(short index);
        [DispId(85)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetExifTagsValue(short index);
        [DispId(86)]
        void InvertColor();
        [DispId(87)]
        bool SetExifStringValue([MarshalAs(UnmanagedType.BStr)] string strTagName, [MarshalAs(UnmanagedType.BStr)] string strValue);
        [DispId(88)]
        void Brightness(short iRed, short iGreen, short iBlue);
        [DispId(89)]
        void Contrast(short iValue);
        [DispId(90)]
        void Saturation(short iValue);
        [DispId(91)]
        void Hue(short iRed, short iGreen, short iBlue);
        /// <summary>
        /// This is the only adjustment that takes a double. The neighbouring colour filters take
        /// short values, which are 16-bit, so arguments above 32767 do not fit.
        /// </summary>
        [DispId(92)]
        void Gamma(double iValue);
        [DispId(93)]
        void Ligthness(short iRed, short iGreen, short iBlue);
        [DispId(94)]
        void DeSaturation();
        [DispId(95)]
        void Blur(short iValue);
        [DispId(96)]
        void Sharpen();
        [DispId(97)]
        void AntiNoise(short iValue);
        [DispId(98)]
        void Diffuse(short iValue);
        [DispId(99)]
        void Emboss(short iValue, short iDirection);
        [DispId(100)]
        void Mosaic(short iType, short iValue);
        [DispId(101)]
        void Monochrome(short iBrightness, [ComAliasName("stdole.OLE_COLOR")] uint clrColor1, [ComAliasName("stdole.OLE_COLOR")] uint clrColor2);
        [DispId(102)]
        void FocalBW(short iRadius1, short iRadius2, short iX, short iY);
        [DispId(103)]
        void SharpenEdge(short iValue);
        [DispId(104)]
        void Twirl(short iDegress);
        [DispId(105)]
        void Noise(short iValue, short iType);
        [DispId(106)]
        void VScroll(short iSBCode);
        [DispId(107)]
        void HScroll(short iSBCode);
        /// <summary>
        /// The background colour uses the same OLE_COLOR packing as SetBackgroundColor, for example
        /// 0x00FFFFFF for white.
        /// </summary>
        [DispId(108)]
        short CreateThumbnail([MarshalAs(UnmanagedType.BStr)] string strFileName, [MarshalAs(UnmanagedType.BStr)] string strFileType, short iThumbnailWidth, short iThumbnailHeight, [ComAliasName("stdole.OLE_COLOR")] uint clrBackColor);
        /// <summary>
        /// Like ReadBinary, the stream object is passed as a raw IUnknown. Its type is not checked
        /// on the managed side.
        /// </summary>
        [DispId(109)]
        bool LoadFromStream([MarshalAs(UnmanagedType.IUnknown)] object pStream);
        [DispId(110)]
        bool LoadImageFromURL([MarshalAs(UnmanagedType.BStr)] string strURL, short iPageNo);
        [DispId(111)]
        void ZoomIn();
        [DispId(112)]
        void ZoomOut();
        /// <summary>
        /// All four arguments are passed by reference, and the component writes the rectangle back
        /// into them. C# requires each variable to be assigned before the call, for example int l =
        /// 0, t = 0, w = 0, h = 0; GetSelectionRect(ref l, ref t, ref w, ref h);
        /// </summary>
        [DispId(113)]
        void GetSelectionRect(ref int iLeft, ref int iTop, ref int iWidth, ref int iHeight);
        [DispId(114)]
        bool Crop();
        [DispId(115)]
        short Crop2ImageFile([MarshalAs(UnmanagedType.BStr)] string strFileName, [MarshalAs(UnmanagedType.BStr)] string strFileType);
        /// <summary>
        /// Returns a bitmap handle as an int in the same form as Copy2HBITMAP, so it also needs new
        /// IntPtr(value) before it can be used with GDI+ wrappers.
        /// </summary>
        [DispId(116)]
        int Crop2HBITMAP();
        [DispId(117)]
        bool Crop2Clipboard();
        [DispId(118)]
        bool TIFDeletePage([MarshalAs(UnmanagedType.BStr)] string strFileName, short iPageNo);
        [DispId(119)]
        bool TIFMerge([MarshalAs(UnmanagedType.BStr)] string strTIFFile1, [MarshalAs(UnmanagedType.BStr)] string strTIFFile2, [MarshalAs(UnmanagedType.BStr)] string strOutputTIFFile);
        [DispId(120)]
        bool TIFSplit([MarshalAs(UnmanagedType.BStr)] string strSourceTIFFile, short iStartFromPageNo, [MarshalAs(UnmanagedType.BStr)] string strOutputTIFFile1, [MarshalAs(UnmanagedType.BStr)] string strOutputTIFFile2);
        [DispId(121)]
        bool TIFAddPage([MarshalAs(UnmanagedType.BStr)] string strSourceTIFFile, short iInsertAtPageNo, [MarshalAs(UnmanagedType.BStr)] string strAppendTIFFile);
        [DispId(122)]
        bool TIFSwap([MarshalAs(UnmanagedType.BStr)] string strSourceTIFFile, short iPage1, short iPage2);
        [DispId(123)]
        void ResetDefaultImage(bool bReDraw);
        [DispId(124)]
        bool BackupCurrentImage();
        /// <summary>
        /// This is the highest DispId in the interface. A new member added here needs its own
        /// DispId, and that number must match the one the component assigns.
        /// </summary>
        [DispId(125)]
        void ClearSelectionRect();
    }
    /// <summary>The coclass interface of the viewer: the runtime creates ImageViewerClass for it.</summary>
    [ComImport]
    [Guid("C9460281-3EED-11D0-A647-00A0C91EF7B9")]
    [CoClass(typeof(ImageViewerClass))]
    public interface ImageViewer : _DImageViewer
    {
    }

    /// <summary>The events interface ImageViewerClass names; the class declares no events.</summary>
    public interface _DImageViewerEvents_Event
    {
    }
}
