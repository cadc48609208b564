/*
 * Declares managed views of a COM component's dispatch interfaces and the integer enums their
 * members take and return. Every interface is marked ComImport and InterfaceIsIDispatch, so each
 * call goes through IDispatch by its DispId rather than by member position, and each Guid must
 * match the interface ID the component registers. _DAddFlow is the control surface: properties
 * cover the node collection, selected and pointed items, drawing defaults, grid and zoom, and
 * methods cover the clipboard, undo and redo, file and memory persistence, hit testing and
 * zooming. The collection interfaces pair a DispId -4 enumerator with a DispId 0 item accessor, so
 * foreach and default indexing both work from .NET. The enums give the numbers those members
 * exchange; ItemSetConstants, for example, chooses which items Copy, ExportPicture and SaveMemory
 * act on.
 */
namespace AddFlow4Lib
{
    using System.Collections;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// FHidden hides this interface from type browsers, but calls made through it still dispatch
    /// normally.
    /// </summary>
    [ComImport, Guid("83B0E424-D4EE-11D4-BEDF-BAB7F1EEA455"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DAddFlow
    {
        /// <summary>
        /// Properties; their DispIds are numbered here in order.
        /// </summary>
        [DispId(1)] afNodes Nodes { [return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// A property declared with only a getter cannot be assigned through this interface; the
        /// same holds for LastUserAction and for xScroll and yScroll.
        /// </summary>
        [DispId(2)] afNode SelectedNode { [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(3)] afLink SelectedLink { [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(4)] afNode PointedNode { [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(5)] afLink PointedLink { [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(6)] bool ReadOnly { get; set; }
        [DispId(7)] bool Repaint { get; set; }
        [DispId(8)] bool LogicalOnly { get; set; }
        [DispId(9)] LinkStyleConstants LinkStyle { get; set; }
        [DispId(10)] UserActionConstants LastUserAction { get; }
        [DispId(11)] bool CanDrawLink { get; set; }
        [DispId(12)] EditModeConstants EditMode { get; set; }
        [DispId(13)] ShowPropertyPagesConstants ShowPropertyPages { get; set; }
        [DispId(14)] bool CanReflexLink { get; set; }
        [DispId(15)] AlignmentConstants Alignment { get; set; }
        [DispId(16)] ArrowConstants ArrowDst { get; set; }
        /// <summary>
        /// Colors travel as raw unsigned 32-bit values and are not converted to
        /// System.Drawing.Color.
        /// </summary>
        [DispId(17)] uint BackColor { get; set; }
        [DispId(18)] uint ForeColor { get; set; }
        [DispId(19)] uint DrawColor { get; set; }
        [DispId(20)] short DrawWidth { get; set; }
        [DispId(21)] ShapeConstants Shape { get; set; }
        [DispId(22)] bool Transparent { get; set; }
        [DispId(23)] EllipsisConstants Ellipsis { get; set; }
        [DispId(24)] HandleSizeConstants SelectionHandleSize { get; set; }
        [DispId(25)] HandleSizeConstants LinkingHandleSize { get; set; }
        [DispId(26)] bool NoPrefix { get; set; }
        [DispId(27)] SelectActionConstants SelectAction { get; set; }
        [DispId(28)] bool OrthogonalDynamic { get; set; }
        [DispId(29)] bool ShowGrid { get; set; }
        [DispId(30)] bool SnapToGrid { get; set; }
        [DispId(31)] int xGrid { get; set; }
        [DispId(32)] int yGrid { get; set; }
        [DispId(33)] MousePointerConstants MousePointer { get; set; }
        /// <summary>
        /// Both zoom factors are 16-bit shorts, so assigned values must fit in -32768..32767.
        /// </summary>
        [DispId(34)] short xZoom { get; set; }
        [DispId(35)] short yZoom { get; set; }
        [DispId(36)] int xScroll { get; }
        [DispId(37)] int yScroll { get; }
        /// <summary>
        /// -552, -551 and -550 are the standard OLE dispatch IDs for AboutBox, DoClick and Refresh,
        /// so hosts that call those IDs reach these members.
        /// </summary>
        [DispId(-552)]
        void AboutBox();
        [DispId(125)]
        void BeginAction([In] short code);
        /// <summary>
        /// The method DispIds are a mix of hex and decimal literals; only the numeric value counts,
        /// so 119 here and 0x77 would mean the same ID.
        /// </summary>
        [DispId(0x72)]
        bool CanPaste();
        [DispId(121)]
        bool CanRedo();
        [DispId(0x78)]
        bool CanUndo();
        [DispId(0x70)]
        void Copy([In] ItemSetConstants ItemSet);
        [DispId(0x69)]
        void DeleteMarked();
        [DispId(0x68)]
        void DeleteSel();
        [DispId(0x7c)]
        void DeActivate();
        [DispId(0x7a)]
        void EndAction();
        /// <summary>
        /// The two flags are sent as VARIANT_BOOL, where true is -1 and false is 0, and the picture
        /// comes back as an OLE StdPicture interface.
        /// </summary>
        [DispId(0x6e)]
        [return: MarshalAs(UnmanagedType.Interface)]
        stdole.StdPicture ExportPicture([In] ItemSetConstants ItemSet, [In, MarshalAs(UnmanagedType.VariantBool)] bool IncludeBackColor, [In, MarshalAs(UnmanagedType.VariantBool)] bool IncludeBackPic);
        [DispId(-551)]
        void DoClick();
        [DispId(0x6f)]
        void DisplayPropertyPage([In] short param);
        [DispId(0x6d)]
        [return: MarshalAs(UnmanagedType.Interface)]
        afLink GetLinkAtPoint([In] float x, [In] float y);
        /// <summary>
        /// Both version parts are returned through the ref arguments, so callers must pass
        /// initialized short variables.
        /// </summary>
        [DispId(0x67)]
        void GetVersion(ref short @major, ref short @minor);
        [DispId(0x6c)]
        [return: MarshalAs(UnmanagedType.Interface)]
        afNode GetNodeAtPoint([In] float x, [In] float y);
        [DispId(0x62)]
        bool IsChanged();
        [DispId(0x6b)]
        void LoadFile([In, MarshalAs(UnmanagedType.BStr)] string file);
        /// <summary>
        /// The handle is declared as the OLE_HANDLE alias and carried as a 32-bit int, the same
        /// type SaveMemory returns.
        /// </summary>
        [DispId(0x7e)]
        void LoadMemory([ComAliasName("stdole.OLE_HANDLE"), In] int hMem);
        [DispId(0x65)]
        bool IsSelChanged();
        [DispId(-550)]
        void Refresh();
        [DispId(119)]
        void Redo();
        [DispId(0x6a)]
        void SaveFile([In, MarshalAs(UnmanagedType.BStr)] string file);
        [DispId(0x64)]
        void SaveImage([In] SaveImageMediumConstants tymed, [In] SaveImageFormatConstants format, [In, MarshalAs(UnmanagedType.BStr)] string file);
        /// <summary>
        /// ItemSet limits what gets serialized: 0 saves all items, 1 the selection and 2 marked
        /// items.
        /// </summary>
        [DispId(0x7f)]
        [return: ComAliasName("stdole.OLE_HANDLE")]
        int SaveMemory([In] ItemSetConstants ItemSet);
        [DispId(0x71)]
        void Paste([In, MarshalAs(UnmanagedType.VariantBool)] bool SelectPastedItems);
        [DispId(0x61)]
        void SelectAll();
        [DispId(0x74)]
        void SelectRectangle([In] FilterConstants Filter, [In] float Left, [In] float Top, [In] float Width, [In] float Height);
        /// <summary>
        /// This pairs with IsChanged, and SetSelChangedFlag pairs with IsSelChanged; each setter
        /// writes the flag the matching query reads.
        /// </summary>
        [DispId(0x63)]
        void SetChangedFlag([In, MarshalAs(UnmanagedType.VariantBool)] bool Changed);
        [DispId(0x66)]
        void SetSelChangedFlag([In, MarshalAs(UnmanagedType.VariantBool)] bool SelChanged);
        [DispId(0x73)]
        void StartEdit();
        [DispId(0x76)]
        void Undo();
        [DispId(0x7b)]
        void UndocMethod([In] short param);
        [DispId(0x75)]
        void ZoomRectangle([In] short TypeZoom, [In] float Left, [In] float Top, [In] float Width, [In] float Height);
    }

    /// <summary>
    /// DefaultMember("Item") together with Item at DispId 0 makes Item the default member for
    /// late-bound callers.
    /// </summary>
    [ComImport, DefaultMember("Item"), Guid("83B0E442-D4EE-11D4-BEDF-BAB7F1EEA455"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface INodes : IEnumerable
    {
        [DispId(1)]
        int Count { get; }
        [DispId(3)]
        [return: MarshalAs(UnmanagedType.Interface)]
        afNode Add([In] float Left, [In] float Top, [In] float Width, [In] float Height);
        [DispId(2)]
        void Clear();
        /// <summary>
        /// DispId -4 is DISPID_NEWENUM; the custom marshaler wraps the returned IEnumVARIANT as an
        /// IEnumerator, and new hides the inherited IEnumerable method so this marshaled version is
        /// used.
        /// </summary>
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();
        /// <summary>
        /// Index is marshaled as a VARIANT, so any value the runtime can convert to a VARIANT can
        /// be passed; ISelNodes and ISelLinks instead take an int index or the item itself.
        /// </summary>
        [DispId(4)]
        void Remove([In, MarshalAs(UnmanagedType.Struct)] object Index);
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        afNode Item([In, MarshalAs(UnmanagedType.Struct)] object Index);
    }

    /// <summary>
    /// Pictures are reached through an indexer here instead of an Item method, and unlike the other
    /// collections this interface has no Remove.
    /// </summary>
    [ComImport, Guid("00E82DCE-424B-4058-91A2-1023BA6CD842"), TypeLibType(TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IPictures : IEnumerable
    {
        [DispId(2)]
        void Add([In, MarshalAs(UnmanagedType.Interface)] stdole.StdPicture Picture);
        [DispId(3)]
        void Clear();
        /// <summary>
        /// IndexerName gives the C# indexer the metadata name _Item, while DispId 0 makes it the
        /// dispatch default value, so pictures[i] issues a DispId 0 get.
        /// </summary>
        [DispId(0), IndexerName("_Item")]
        stdole.StdPicture this[int idx]
        {
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();
    }

    /// <summary>
    /// This holds the node selection; Add and Remove take the node interface itself, while Item
    /// looks a node up by int position.
    /// </summary>
    [ComImport, DefaultMember("Item"), Guid("83B0E44E-D4EE-11D4-BEDF-BAB7F1EEA455"), TypeLibType(TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface ISelNodes : IEnumerable
    {
        [DispId(2)]
        void Add([In, MarshalAs(UnmanagedType.Interface)] afNode node);
        [DispId(3)]
        void Clear();
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();
        [DispId(4)]
        void Remove([In, MarshalAs(UnmanagedType.Interface)] afNode node);
        /// <summary>
        /// Unlike INodes.Item, the index is a plain int rather than a VARIANT.
        /// </summary>
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        afNode Item([In] int Index);
    }

    [ComImport, DefaultMember("Item"), Guid("83B0E451-D4EE-11D4-BEDF-BAB7F1EEA455"), TypeLibType(TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface ISelLinks : IEnumerable
    {
        [DispId(2)]
        void Add([In, MarshalAs(UnmanagedType.Interface)] afLink link);
        [DispId(3)]
        void Clear();
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();
        [DispId(4)]
        void Remove([In, MarshalAs(UnmanagedType.Interface)] afLink link);
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        afLink Item([In] int Index);
    }

    /// <summary>
    /// Members are listed out of numeric order; COM sees only the numbers, so afSelectedItems is 1
    /// and afMarkedItems is 2 whatever their position.
    /// </summary>
    public enum ItemSetConstants
    {
        afAllItems = 0,
        afMarkedItems = 2,
        afSelectedItems = 1
    }

    public enum LinkCreationModeConstants
    {
        afAllNodeArea = 1,
        afCenterNodeHandle = 0
    }

    /// <summary>
    /// The values from 2 to 13 alternate: even values start with a vertical segment and odd values
    /// with a horizontal one, and each added segment adds 2, so afVH is 2, afVHV is 4 and afHVH is
    /// 5.
    /// </summary>
    public enum LinkStyleConstants
    {
        afBezier = 1,
        afHV = 3,
        afHVH = 5,
        afHVHV = 7,
        afHVHVH = 9,
        afHVHVHV = 11,
        afHVHVHVH = 13,
        /// <summary>
        /// Polyline (0), Bezier (1) and Spline (14) sit outside the orthogonal 2..13 run.
        /// </summary>
        afPolyline = 0,
        afSpline = 14,
        afVH = 2,
        afVHV = 4,
        afVHVH = 6,
        afVHVHV = 8,
        afVHVHVH = 10,
        afVHVHVHV = 12
    }

    /// <summary>
    /// afCustom is 99, well apart from the 0..15 range of built-in cursors.
    /// </summary>
    public enum MousePointerConstants
    {
        afArrow = 1,
        afArrowHourglass = 13,
        afArrowQuestion = 14,
        afCross = 2,
        afCustom = 99,
        afDefault = 0,
        /// <summary>
        /// 0x0b is 11, which places it between afUpArrow (10) and afNoDrop (12).
        /// </summary>
        afHourglass = 0x0b,
        afIBeam = 3,
        afIcon = 4,
        afNoDrop = 12,
        afSize = 5,
        afSizeAll = 15,
        afSizeEW = 9,
        afSizeNESW = 6,
        afSizeNS = 7,
        afSizeNWSE = 8,
        afUpArrow = 10
    }

    /// <summary>
    /// These values, 9 through 14, do not appear in any other enum in this namespace.
    /// </summary>
    public enum ObsoleteArrowConstants
    {
        afEmptyClosedFork = 12,
        afEmptyFork = 10,
        afEmptyLosange = 14,
        afFilledClosedFork = 11,
        afFilledFork = 9,
        afFilledLosange = 13
    }

    /// <summary>
    /// Each value here equals a LinkStyleConstants member with the same segment order:
    /// afVerticalHorizontal is 2 like afVH, and afHorizontalVerticalHorizontal is 5 like afHVH.
    /// </summary>
    public enum OldLinkStyleConstants
    {
        afHorizontalVertical = 3,
        afHorizontalVerticalHorizontal = 5,
        afVerticalHorizontal = 2,
        afVerticalHorizontalVertical = 4
    }

    /// <summary>
    /// afDiamond is 3, the same value as ShapeConstants.afLosange.
    /// </summary>
    public enum OldShapeConstants
    {
        afDiamond = 3
    }

    /// <summary>
    /// Values go in groups of three by column, left 0..2, right 3..5 and center 6..8, with top,
    /// middle and bottom inside each group; afPictureRightMIDDLE is 3 + 1 = 4, and afRelativeToText
    /// (9) falls outside the grid.
    /// </summary>
    public enum PicturePositionConstants
    {
        afPictureCenterBOTTOM = 8,
        afPictureCenterMIDDLE = 7,
        afPictureCenterTOP = 6,
        afPictureLeftBOTTOM = 2,
        afPictureLeftMIDDLE = 1,
        afPictureLeftTOP = 0,
        afPictureRightBOTTOM = 5,
        afPictureRightMIDDLE = 4,
        afPictureRightTOP = 3,
        afRelativeToText = 9
    }

    /// <summary>
    /// The four resize handles take 0..3; the stretching and linking handles, node area, outside
    /// and link area take the remaining values up to 8.
    /// </summary>
    public enum PointedAreaConstants
    {
        afLinkArea = 8,
        afLinkingHandle = 5,
        afNESWsizeHandle = 2,
        afNodeArea = 6,
        afNSsizeHandle = 1,
        afNWSEsizeHandle = 0,
        afOutSide = 7,
        afStretchingHandle = 4,
        afWEsizeHandle = 3
    }

    /// <summary>
    /// The values grow with the size of the angle, from afZeroAngle at 0 to afLargeAngle at 3.
    /// </summary>
    public enum RemovePointAngleConstants
    {
        afLargeAngle = 3,
        afMediumAngle = 2,
        afSmallAngle = 1,
        afZeroAngle = 0
    }

    /// <summary>
    /// ExportPicture and SaveImage both use this format enum, where 0 is WMF and 1 is EMF.
    /// </summary>
    public enum SaveImageFormatConstants
    {
        afEMF = 1,
        afWMF = 0
    }

    public enum SaveImageMediumConstants
    {
        afTypeMediumClipboard = 1,
        afTypeMediumFile = 0
    }

    /// <summary>
    /// The values act as bit flags: horizontal 1 OR vertical 2 gives afBoth, 3.
    /// </summary>
    public enum ScrollBarsConstants
    {
        afBoth = 3,
        afHorizontal = 1,
        afNoScroll = 0,
        afVertical = 2
    }

    public enum SelectActionConstants
    {
        afDrawFocusRect = 4,
        afNoSelection = 0,
        afSelectItems = 1,
        afZoomRectangle = 2,
        afZoomRectIso = 3
    }

    /// <summary>
    /// 0 turns shadows off, and 1..4 choose which corner the shadow falls toward.
    /// </summary>
    public enum ShadowConstants
    {
        afLeftBottomShadow = 4,
        afLeftTopShadow = 3,
        afNoShadow = 0,
        afRightBottomShadow = 1,
        afRightTopShadow = 2
    }

    /// <summary>
    /// Simple geometric shapes use 0..15, and flowchart symbols use 50..80 (0x32..0x50), written
    /// partly in hex and partly in decimal.
    /// </summary>
    public enum ShapeConstants
    {
        /// <summary>
        /// 0x33 is 51, one above afProcess at 50.
        /// </summary>
        afAlternateProcess = 0x33,
        afConnector = 0x3e,
        afCard = 0x40,
        afCollate = 0x44,
        afData = 0x35,
        afDecision = 0x34,
        afDelay = 0x49,
        afDirectAccessStorage = 0x4c,
        afDisplay = 0x4d,
        afDocument = 0x38,
        afEastTriangle = 6,
        afEllipse = 0,
        afExtract = 0x46,
        afHexagon = 8,
        afInternalStorage = 0x37,
        afLosange = 3,
        /// <summary>
        /// 60 and 80 are written in decimal; in hex they would be 0x3c and 0x50.
        /// </summary>
        afManualInput = 60,
        afManualOperation = 0x3d,
        afMagneticDisk = 0x4b,
        afMerge = 0x47,
        afMultiDocument = 0x39,
        afNorthTriangle = 4,
        afOctogon = 15,
        afOffPageConnection = 0x3f,
        afOr = 0x43,
        afOrGate = 80,
        afPentagon = 14,
        afPreparation = 0x3b,
        afPredefinedProcess = 0x36,
        afProcess = 50,
        afProcessIso9000 = 0x4f,
        afPunchedTape = 0x41,
        afRectEdgeBump = 9,
        afRectEdgeEtched = 10,
        afRectEdgeRaised = 11,
        afRectEdgeSunken = 12,
        afRectangle = 1,
        afRoundRect = 2,
        afSequentialAccessStorage = 0x4a,
        afSort = 0x45,
        afSouthTriangle = 5,
        afStoredData = 0x48,
        afSummingJunction = 0x42,
        afTermination = 0x3a,
        afTransport = 0x4e,
        afTriangleRectangle = 13,
        afWestTriangle = 7
    }

    /// <summary>
    /// Each step is a quarter turn, so the value times 90 gives the angle; afAngle270 is 3, and 3 ×
    /// 90 = 270.
    /// </summary>
    public enum ShapeOrientationConstants
    {
        afAngle0 = 0,
        afAngle180 = 2,
        afAngle270 = 3,
        afAngle90 = 1
    }

    public enum ShowJumpConstants
    {
        afArcJump = 1,
        afBreakJump = 2,
        afNoJump = 0
    }

    /// <summary>
    /// These are bit flags with node 1, link 2 and general 4; every other value is an OR of them,
    /// so afShowGeneralAndLink is 4 | 2 = 6 and afShowAll is 1 | 2 | 4 = 7.
    /// </summary>
    public enum ShowPropertyPagesConstants
    {
        afShowAll = 7,
        afShowGeneral = 4,
        afShowGeneralAndLink = 6,
        afShowGeneralAndNode = 5,
        afShowLink = 2,
        afShowNode = 1,
        afShowNodeAndLink = 3,
        afShowNone = 0
    }

    /// <summary>
    /// LastUserAction returns one of these values, with 0 meaning no user action.
    /// </summary>
    public enum UserActionConstants
    {
        afLinkCreation = 2,
        afLinkStretching = 5,
        afNoUserAction = 0,
        afNodeCreation = 1,
        afNodeDragging = 3,
        afNodeResizing = 4,
        afSelection = 6
    }
}
