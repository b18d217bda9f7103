using System;
using System.Collections;
using C1.Win.C1Schedule;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Reflection;
using C1.Framework;
using System.Xml.Serialization;
using System.Linq;
using C1.Win.C1SuperTooltip;
using C1.Win.C1Schedule.Localization;

namespace C1.Win.C1Schedule.UI
{
    /// <summary>
    /// Represents the base theme element.
    /// </summary>
    [ToolboxItem(false)]
    [Obfuscation(Exclude = true, ApplyToMembers = false)]
    public class BaseTheme : Theme, IComponent
    {
        [CLSCompliant(false)]
        protected Image _nextImage = null;
        [CLSCompliant(false)]
        protected Image _prevImage = null;
        [CLSCompliant(false)]
        protected char _nextChar = '4';
        [CLSCompliant(false)]
        protected char _prevChar = '3';
        [CLSCompliant(false)]
        protected bool _toolTipRoundedCorners = false;
        internal BackgroundGradient _toolTipBackgroundGradient = BackgroundGradient.Strip;
        [CLSCompliant(false)]
        protected VisualStyle _themeStyle;
        [CLSCompliant(false)]
        protected bool _locked = false;
        internal static readonly Dictionary<VisualStyle, string> DefaultThemeNames = new Dictionary<VisualStyle, string>();

        /// <summary>
        /// Maps each built-in visual style to its theme name; SetVisualStyle throws
        /// KeyNotFoundException for a style that is not mapped here.
        /// </summary>
        static BaseTheme()
        {
            DefaultThemeNames.Add(VisualStyle.System, "System");
            DefaultThemeNames.Add(VisualStyle.Office2007Blue, "Office 2007 Blue");
            DefaultThemeNames.Add(VisualStyle.Office2007Silver, "Office 2007 Silver");
            DefaultThemeNames.Add(VisualStyle.Office2007Black, "Office 2007 Black");
            DefaultThemeNames.Add(VisualStyle.Office2010Blue, "Office 2010 Blue");
            DefaultThemeNames.Add(VisualStyle.Office2010Silver, "Office 2010 Silver");
            DefaultThemeNames.Add(VisualStyle.Office2010Black, "Office 2010 Black");
            DefaultThemeNames.Add(VisualStyle.Custom, string.Empty);
        }

        /// <summary>
        /// Initializes a new instance of the <see cref="BaseTheme"/> class.
        /// </summary>
        public BaseTheme()
        {
            _themeStyle = VisualStyle.System;
            Name = "System";
            // Every theme starts with the "Common" and "Button" styles; BaseFont and the Button
            // property depend on them.
            Add(new Style("Common"));
            Add(new Style("Button"));
        }
        
        internal void SetVisualStyle(VisualStyle style)
        {
            _themeStyle = style;
            Name = DefaultThemeNames[style];
        }

        /// <summary>
		/// Gets or sets the style sheet name. 
		/// </summary>
		/// <remarks>We do not use <see cref="System.ComponentModel.NotifyParentPropertyAttribute"/> to prevent the
        ///	<see cref="System.ComponentModel.TypeConverter.ConvertTo(System.ComponentModel.ITypeDescriptorContext,System.Globalization.CultureInfo,object,Type)"/> method call
        /// which stores this property value into resources.</remarks>
		[Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public new string Name
        {
            get
            {
                return base.Name;
            }
            set
            {
                base.Name = value;
            }
        }

        /// <summary>
        /// Gets the type of the visual style.
        /// </summary>
        [C1Category("Appearance")]
        [C1Description("Theme.VisualStyle", "The visual style of the theme")]
        public VisualStyle VisualStyle
        {
            get
            {
                return this._themeStyle;
            }
            internal set
            {
                this._themeStyle = value;
            }
        }

        #region ** IComponent implementation
        ISite _iSite;

        internal string ComponentName
        {
            get
            {
                return this.ComponentType;
            }
        }
        
        /// <summary>
		/// Gets or Sets the name of the component.
		/// </summary>.
		[Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public new virtual ISite Site
        {
            get
            {
                return this._iSite;
            }
            set
            {
                this._iSite = value;
            }
        }
        #endregion

        /// <summary>
        /// Gets or sets a value that indicates whether the theme is locked.
        /// </summary>
        internal bool Locked
        {
            get
            {
                return this._locked;
            }
            // Only a real change of value stores the flag; no change event is raised.
            set
            {
                if (this._locked != value)
                {
                    this._locked = value;
                }
            }
        }
                
        #region Base Theme Font
        /// <summary>
		/// Gets or sets the base font for controls that do not set their local font properties.
		/// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual Font BaseFont
        {
            get
            {
                // When "Common" has no font, the system default font is returned.
                Style common = this["Common"];
                if (common != null && common.Font != null)
                    return common.Font;
                return SystemFonts.DefaultFont;
            }
            // Each style except "Button" gets the new family and size but keeps its own font
            // style, such as bold, and the same happens for its hot style.
            set
            {
                if (value != null)
                {
                    foreach (Style style in this.Items)
                    {
                        if (style.Name != "Button")
                        {
                            try
                            {
                                // If the family does not support the style it keeps, constructing
                                // the font throws, and the plain new font is used instead.
                                style.Font = (style.Font == null) ? value : new Font(value.Name, value.Size, style.Font.Style);
                            }
                            catch
                            {
                                style.Font = value;

                            }
                            if (style.Hot != null)
                            {
                                try
                                {
                                    style.Hot.Font = (style.Hot.Font == null) ? value : new Font(value.Name, value.Size, style.Hot.Font.Style);
                                }
                                catch
                                {
                                    style.Hot.Font = value;

                                }
                            }
                        }
                    }
                }
                else
                {
                    // A null value clears the fonts of all styles except "Button", so BaseFont
                    // then falls back to the system default.
                    foreach (Style style in this.Items)
                    {
                        if (style.Name != "Button")
                        {
                            style.Font = null;
                            if (style.Hot != null)
                            {
                                style.Hot.Font = null;
                            }
                        }
                    }
                }
            }
        }

        internal void ScaleBaseFont(float oldSize, float newSize)
        {
            // Scaling divides by oldSize, so oldSize must not be zero. Unlike the BaseFont setter,
            // this also scales the "Button" style. For example, going from 8 to 10 points gives a
            // factor of 1.25.
            float factor = newSize / oldSize;
            foreach (Style style in this.Items)
            {
                style.Font = ChangeFontSize(style.Font, factor);
                if (style.Hot != null)
                {
                    style.Hot.Font = ChangeFontSize(style.Hot.Font, factor);
                }
            }
        }

        private static Font ChangeFontSize(Font font, float factor)
        {
            // A style without a font stays without one.
            if (font == null)
                return font;
            var size = (float)(font.Size * factor);
            // Round size to three decimal digits.
            // This is an optimization - to prevent searching the font in the font space
            // for size slightly different from necessary.
            size = (float)Math.Round(size, 3);
            // Keeps the unit, character set and vertical flag, so only the size changes.
            return new Font(font.FontFamily, size, font.Style, font.Unit, font.GdiCharSet, font.GdiVerticalFont);
        }

        #endregion

        /// <summary>
        /// Gets or sets the theme's 'Previous' month button image  
        /// (displayed on the <see cref="MonthNavigationElement"/>.
        /// </summary>
        /// <remarks>
        /// Set either this property or the <see cref="SymbolPrevious"/>, not both.
        /// </remarks>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public Image ImagePrevious
        {
            get
            {
                return this._prevImage;
            }
            set
            {
                if (this._prevImage != value)
                {
                    this._prevImage = value;
                    OnThemeChanged();
                }
            }
        }

        /// <summary>
        /// Gets or sets the theme's 'Next' month button image 
        /// (displayed on the <see cref="MonthNavigationElement"/>.
        /// </summary>
        /// <remarks>
        /// Set either this property or the <see cref="SymbolNext"/>, not both.
        /// </remarks>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public Image ImageNext
        {
            get
            {
                return this._nextImage;
            }
            set
            {
                if (this._nextImage != value)
                {
                    this._nextImage = value;
                    OnThemeChanged();
                }
            }
        }

        /// <summary>
        /// Gets or sets the theme's 'Previous' navigation button.
        /// </summary>
        /// <remarks>
        /// Set either this property or <see cref="ImagePrevious"/>, not both.
        /// </remarks>
        /// <value>The symbol of the 'Previous' button element.</value>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public char SymbolPrevious
        {
            get
            {
                return this._prevChar;
            }
            set
            {
                if (this._prevChar != value)
                {
                    this._prevChar = value;
                    OnThemeChanged();
                }
            }
        }

        /// <summary>
        /// Gets or sets the theme's 'Next' navigation button. 
        /// </summary>
        /// <remarks>
        /// Set either this property or <see cref="ImageNext"/>, not both.
        /// </remarks>
        /// <value>The button of Next Month of button element.</value>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public char SymbolNext
        {
            get
            {
                return this._nextChar;
            }
            set
            {
                if (this._nextChar != value)
                {
                    this._nextChar = value;
                    OnThemeChanged();
                }
            }
        }

        /// <summary>
        /// Adds the "Button" style again when it is missing, for example after DisposeStyles has
        /// cleared the collection.
        /// </summary>
        internal Style Button
        {
            get
            {
                if (!Contains("Button"))
                    Add(new Style("Button"));
                return this["Button"];                
            }
            set
            {
                this.SetStyle(value, "Button");
            }
        }

        internal Style Common
        {
            get
            {
                return this["Common"];
            }
            set
            {
                this.SetStyle(value, "Common");
            }
        }

        [Obfuscation(Exclude = true, ApplyToMembers = false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        internal BackgroundGradient ToolTipBackgroundGradient
        {
            get
            {
                return this._toolTipBackgroundGradient;
            }
            set
            {
                if (this._toolTipBackgroundGradient != value)
                {
                    this._toolTipBackgroundGradient = value;
                    OnThemeChanged();
                }
            }
        }

        /// <summary>
        /// Gets or sets a value indicating whether tooltips corners are rounded.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public bool ToolTipRoundedCorners
        {
            get
            {
                return this._toolTipRoundedCorners;
            }
            set
            {
                if (this._toolTipRoundedCorners != value)
                {
                    this._toolTipRoundedCorners = value;
                    OnThemeChanged();
                }
            }
        }

        #region IKeyedCollection implementation
        [Browsable(false)]
        public int Count
        {
            get
            {
                return base.Count;
            }
        }

        [Browsable(false)]
        public IEqualityComparer<string> Comparer
        {
            get
            {
                return base.Comparer;
            }
        }
        #endregion

        #region Disposable support

        /// <summary>
        /// Disposes the resources used by the theme.
        /// </summary>
        public void Dispose()
        {
            Dispose(true);
            GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Releases the resources used by the theme and optionally raises the <see cref="Disposed"/> event.
		/// </summary>
        /// <param name="disposing">Indicates whether the theme is disposed explicitly.</param>
        protected virtual void Dispose(bool disposing)
        {
            DisposeStyles();
            // On both paths the images are only released, not disposed. The Disposed event is
            // raised only on explicit disposal, never from the finalizer.
            _prevImage = null;
            _nextImage = null;

            // dispatch event
            if (disposing && Disposed != null)
                Disposed(this, EventArgs.Empty);
        }

        /// <summary>
        /// Finalizes the theme.
        /// </summary>
        ~BaseTheme()
        {
            Dispose(false);
        }

        /// <summary>
        /// Occurs when a theme is disposed of.
        /// </summary>
        public event EventHandler Disposed;

        /// <summary>
        /// Disposes of the styles in the theme.
        /// </summary>
        protected internal void DisposeStyles()
        {
            foreach (Style style in this)
                style.Dispose();
            // The collection is emptied after the styles are disposed, so no disposed style stays
            // reachable through the theme.
            Clear();
        }
        #endregion

        /// <summary>
        /// Gets the theme name.
        /// </summary>
        /// <returns>
        /// The theme name.
        /// </returns>
        public override string ToString()
        {
            return Name;
        }

        /// <summary>
		/// Sets the name property. Override this method in order to deal with themes custom properties (such as <see cref="VisualStyle" /> for example). 
		/// </summary>
		/// <param name="newName">The new name value.</param>
        internal virtual void SetName(string newName)
        {
            Name = newName;
        }

        /// <summary>
		/// Called when any of the theme's properties are changed.
		/// </summary>
        protected virtual void OnThemeChanged()
        {
            if (ThemeChanged != null)
                ThemeChanged(this, null);
        }
        internal event PropertyChangedEventHandler ThemeChanged;
        /// <summary>
        /// Assigns the name before looking it up, so a replaced style takes over the old entry's
        /// position and the collection holds that key only once.
        /// </summary>
        protected void SetStyle(Style value, string name)
        {
            value.Name = name;
            if (Contains(name))
            {
                this.SetItem(IndexOf(this[name]), value);
            }
            else
                this.Add(value);
        }
        protected void SubscribeOnStyleEvents()
        {
        }
        private void Style_StyleChanged(object sender, EventArgs e)
        {
            OnThemeChanged();
        }
    }
}
