// Stands in for the ActiveX wrappers of the VB6 common controls (AxMSComctlLib: AxToolbar,
// AxStatusBar, AxImageList), as thin controls hosting the WinForms ToolBar, StatusBar and
// ImageList. There is no OcxState data: buttons, panels and images are added in code.
using System;
using System.ComponentModel;
using System.Windows.Forms;

namespace AxMSComctlLib
{
    public class IToolbarEvents_ButtonClickEvent
    {
        public MSComctlLib.Button button;

        public IToolbarEvents_ButtonClickEvent(MSComctlLib.Button button) => this.button = button;
    }

    public delegate void IToolbarEvents_ButtonClickEventHandler(object sender, IToolbarEvents_ButtonClickEvent e);

    /// <summary>A control hosting one WinForms control at the top, as tall as that control.</summary>
    public abstract class AxHostOf<T> : Control, ISupportInitialize where T : Control
    {
        internal readonly T inner;

        internal AxHostOf(T inner)
        {
            this.inner = inner;
            inner.Dock = DockStyle.Top;
            inner.SizeChanged += (s, e) => Height = inner.Height;
            inner.Resize += (s, e) => inner.Invalidate(); // Mono repaints re-laid-out buttons only on hover
            Controls.Add(inner);
        }

        /// <summary>Kept for the designer; the stand-in has no persisted state.</summary>
        public AxHost.State OcxState { get; set; }

        protected override void SetBoundsCore(int x, int y, int width, int height, BoundsSpecified specified)
            => base.SetBoundsCore(x, y, width, inner == null ? height : inner.Height, specified);

        public void BeginInit() { }

        public void EndInit() { }
    }

    public class AxToolbar : AxHostOf<ToolBar>
    {
        private object imageList;

        public AxToolbar() : base(new ToolBar { ShowToolTips = true, Appearance = ToolBarAppearance.Flat, Divider = false })
        {
            Buttons = new MSComctlLib.Buttons(inner);
            inner.ButtonClick += OnButtonClick;
        }

        public MSComctlLib.Buttons Buttons { get; }

        /// <summary>The images of the buttons: an AxImageList (or a WinForms ImageList).</summary>
        public object ImageList
        {
            get => imageList;
            set
            {
                imageList = value;
                inner.ImageList = value is AxImageList ax ? ax.list : (ImageList)value;
            }
        }

        public event IToolbarEvents_ButtonClickEventHandler ButtonClick;

        private void OnButtonClick(object sender, ToolBarButtonClickEventArgs e)
        {
            var b = (MSComctlLib.Button)e.Button.Tag;
            if (b.Style == MSComctlLib.ButtonStyleConstants.tbrButtonGroup)
            {
                b.Value = MSComctlLib.ValueConstants.tbrPressed;
                foreach (MSComctlLib.Button other in Buttons.GroupOf(b))
                    other.Value = MSComctlLib.ValueConstants.tbrUnpressed;
            }
            ButtonClick?.Invoke(this, new IToolbarEvents_ButtonClickEvent(b));
        }
    }

    public class AxStatusBar : AxHostOf<StatusBar>
    {
        public AxStatusBar() : base(new StatusBar { ShowPanels = true, SizingGrip = false })
            => Panels = new MSComctlLib.Panels(inner);

        public MSComctlLib.Panels Panels { get; }
    }

    /// <summary>Not visible at run time, like the control it stands in for.</summary>
    public class AxImageList : Control, ISupportInitialize
    {
        internal readonly ImageList list = new ImageList { ColorDepth = ColorDepth.Depth32Bit };

        public AxImageList()
        {
            Visible = false;
            ListImages = new MSComctlLib.ListImages(list);
        }

        public MSComctlLib.ListImages ListImages { get; }

        /// <summary>Kept for the designer; the stand-in has no persisted state.</summary>
        public AxHost.State OcxState { get; set; }

        public void BeginInit() { }

        public void EndInit() { }
    }
}
