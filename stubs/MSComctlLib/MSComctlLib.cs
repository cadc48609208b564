// Stands in for the object model of the VB6 common controls library (MSComctlLib: toolbar buttons,
// status bar panels, image list images), as thin wrappers over the WinForms ToolBarButton,
// StatusBarPanel and ImageList. Only what the HSM Editor uses.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace MSComctlLib
{
    public enum ValueConstants
    {
        tbrUnpressed = 0,
        tbrPressed = 1,
    }

    /// <summary>
    /// MSComctlLib also defines tbrPlaceholder (4) and tbrDropdown (5). This stub names neither,
    /// and Button.Style turns either value into a WinForms toggle button.
    /// </summary>
    public enum ButtonStyleConstants
    {
        tbrDefault = 0,
        tbrCheck = 1,
        tbrButtonGroup = 2,
        tbrSeparator = 3,
    }

    public enum SbrAutoSizeConstants
    {
        sbrNoAutoSize = 0,
        sbrSpring = 1,
        sbrContents = 2,
    }

    /// <summary>Items looked up by key (string, without regard to case) or by 1-based index.</summary>
    public abstract class KeyedItems<T> : IEnumerable where T : class
    {
        internal readonly List<T> items = new List<T>();

        internal abstract string KeyOf(T item);

        public int Count => items.Count;

        public T this[object Index]
        {
            get
            {
                // MSComctlLib raises its own trappable errors for an unknown key or an index out
                // of range. This stub throws ArgumentException and ArgumentOutOfRangeException
                // instead.
                if (Index is string key)
                {
                    // MSComctlLib's Add rejects a key already in the collection with a "key is not
                    // unique" error. This stub's Add methods keep duplicates, so a lookup by key
                    // returns the earliest one.
                    foreach (T item in items)
                        if (string.Equals(KeyOf(item), key, StringComparison.OrdinalIgnoreCase))
                            return item;
                    throw new ArgumentException("Element not found: " + key);
                }
                int i = Convert.ToInt32(Index);
                if (i < 1 || i > items.Count)
                    throw new ArgumentOutOfRangeException(nameof(Index));
                return items[i - 1];
            }
        }

        public IEnumerator GetEnumerator() => items.GetEnumerator();

        internal int InsertAt(object Index) => Index == null ? items.Count : Convert.ToInt32(Index) - 1;
    }

    public class Button
    {
        internal readonly ToolBarButton button = new ToolBarButton();
        private object image;
        private ButtonStyleConstants style;

        internal Button() => button.Tag = this;

        public string Key { get; set; }

        public string Caption { get => button.Text; set => button.Text = value; }

        public string ToolTipText { get => button.ToolTipText; set => button.ToolTipText = value; }

        /// <summary>The key (string) or 1-based index of the image in the toolbar's image list.</summary>
        public object Image
        {
            get => image;
            set
            {
                image = value;
                if (value is string key)
                    button.ImageKey = key;
                else
                    button.ImageIndex = value == null ? -1 : Convert.ToInt32(value) - 1;
            }
        }

        public bool Enabled { get => button.Enabled; set => button.Enabled = value; }

        public bool Visible { get => button.Visible; set => button.Visible = value; }

        public ValueConstants Value
        {
            get => button.Pushed ? ValueConstants.tbrPressed : ValueConstants.tbrUnpressed;
            set => button.Pushed = value == ValueConstants.tbrPressed;
        }

        public ButtonStyleConstants Style
        {
            get => style;
            set
            {
                style = value;
                button.Style = value == ButtonStyleConstants.tbrSeparator ? ToolBarButtonStyle.Separator
                    : value == ButtonStyleConstants.tbrDefault ? ToolBarButtonStyle.PushButton
                    : ToolBarButtonStyle.ToggleButton;
            }
        }
    }

    public class Buttons : KeyedItems<Button>
    {
        private readonly ToolBar bar;

        internal Buttons(ToolBar bar) => this.bar = bar;

        internal override string KeyOf(Button item) => item.Key;

        /// <summary>Adds a button at Index (1-based; default: at the end).</summary>
        public Button Add(object Index = null, object Key = null, object Caption = null, object Style = null, object Image = null)
        {
            var b = new Button { Key = (string)Key, Caption = (string)Caption };
            b.Style = Style == null ? ButtonStyleConstants.tbrDefault : (ButtonStyleConstants)Convert.ToInt32(Style);
            if (Image != null)
                b.Image = Image;
            int at = InsertAt(Index);
            items.Insert(at, b);
            // Mono lays out added buttons but not inserted ones, so an insertion adds them all again.
            if (at < bar.Buttons.Count)
                bar.Buttons.Clear();
            for (int i = bar.Buttons.Count; i < items.Count; i++)
                bar.Buttons.Add(items[i].button);
            return b;
        }

        /// <summary>The contiguous run of tbrButtonGroup buttons around b, b excluded.</summary>
        internal IEnumerable<Button> GroupOf(Button b)
        {
            int i = items.IndexOf(b);
            for (int j = i - 1; j >= 0 && items[j].Style == ButtonStyleConstants.tbrButtonGroup; j--)
                yield return items[j];
            for (int j = i + 1; j < items.Count && items[j].Style == ButtonStyleConstants.tbrButtonGroup; j++)
                yield return items[j];
        }
    }

    public class Panel
    {
        internal readonly StatusBarPanel panel = new StatusBarPanel();

        public string Key { get; set; }

        public string Text { get => panel.Text; set => panel.Text = value; }

        /// <summary>The default member of the panel: its text.</summary>
        public string _ObjectDefault { get => Text; set => Text = value; }

        public SbrAutoSizeConstants AutoSize
        {
            get => (SbrAutoSizeConstants)((int)panel.AutoSize - 1);
            set => panel.AutoSize = (StatusBarPanelAutoSize)((int)value + 1);
        }
    }

    public class Panels : KeyedItems<Panel>
    {
        private readonly StatusBar bar;

        internal Panels(StatusBar bar) => this.bar = bar;

        internal override string KeyOf(Panel item) => item.Key;

        /// <summary>Adds a panel at Index (1-based; default: at the end).</summary>
        public Panel Add(object Index = null, object Key = null, object Text = null)
        {
            // MSComctlLib's Panels.Add also takes Style and Picture; this stub takes only Index,
            // Key and Text.
            var p = new Panel { Key = (string)Key, Text = (string)Text ?? "" };
            int at = InsertAt(Index);
            items.Insert(at, p);
            bar.Panels.Insert(at, p.panel);
            return p;
        }
    }

    public class ListImage
    {
        public string Key { get; internal set; }

        public Image Picture { get; internal set; }
    }

    public class ListImages : KeyedItems<ListImage>
    {
        private readonly ImageList list;

        internal ListImages(ImageList list) => this.list = list;

        internal override string KeyOf(ListImage item) => item.Key;

        /// <summary>Adds Picture (a System.Drawing.Image) under Key, at the end.</summary>
        public ListImage Add(object Index = null, object Key = null, object Picture = null)
        {
            // MSComctlLib inserts the image at Index, but this stub never reads Index. Picture is
            // a System.Drawing.Image rather than the library's picture object.
            var li = new ListImage { Key = (string)Key, Picture = (Image)Picture };
            items.Add(li);
            list.Images.Add(li.Key ?? "", li.Picture);
            return li;
        }
    }
}
