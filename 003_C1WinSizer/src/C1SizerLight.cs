/*
 * Extender component that records a snapshot of a form's layout as a ControlInfo tree. When the
 * form is resized, it scales each child control's bounds, and optionally its font, by the ratio of
 * the current client size to the recorded one. SetAutoResize and GetAutoResize attach it by
 * hooking the form's SizeChanged and Layout events; EndInit and re-enabling retake the snapshot.
 * Layout events decide whether the snapshot still matches the control tree: small changes reapply
 * the current scale to one control, while any other change retakes the snapshot. The resizing flag
 * keeps the component's own bound changes from re-entering.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;
using C1.Win.Sizer.Localization;

namespace C1.Win.Sizer
{
    [Designer("C1.Win.Sizer.Design.C1SizerLightDesigner")]
    [ToolboxBitmap(typeof(C1SizerLight), "C1SizerLight.png")]
    [LicenseProvider(typeof(LicenseProvider))]
    [ProvideProperty("AutoResize", typeof(Form))]
    [C1Description("C1SizerLight", "Represents a non-visual component that resizes all controls on a form proportionally when the form is resized.")]
    public class C1SizerLight : Component, ISizerComponent, IExtenderProvider, ISupportInitialize
    {
        /// <summary>
        /// Compared with the control's short type name. The listed controls are still scaled
        /// themselves, but their children are not.
        /// </summary>
        private static List<string> ExcludedTypes = new List<string> { "C1TrueDBGrid", "C1DbNavigator", "PropertyGrid", "DataGrid" };

        /// <summary>
        /// Snapshot root for the single attached form; attaching another form replaces it.
        /// </summary>
        private ControlInfo formInfo;
        private bool disposed;
        /// <summary>
        /// True while ResizeControls runs, so layout events caused by the component's own changes
        /// are ignored.
        /// </summary>
        private bool resizing;
        /// <summary>
        /// While set by CheckAutoScale, fonts are not scaled; ApplyPendingScale clears it.
        /// </summary>
        private bool scaleMismatch;
        private bool enabled = true;
        /// <summary>
        /// Last ratios from ResizeChildren, used by ApplyScale; reset to 1 whenever the snapshot is
        /// retaken.
        /// </summary>
        private double scaleX = 1d;
        private double scaleY = 1d;
        /// <summary>
        /// Makes the auto-scale check run only on the first size change handled.
        /// </summary>
        private bool checkScale = true;

        public C1SizerLight(IContainer container)
        {
            C1.Util.Licensing.ProviderInfo.b(typeof(C1SizerLight), this);
            container.Add(this);
        }

        public C1SizerLight()
        {
            C1.Util.Licensing.ProviderInfo.b(typeof(C1SizerLight), this);
        }

        [DefaultValue(true)]
        [C1Description("SizerLight.ResizeFonts", "Determines whether fonts will be automatically resized with the form at run-time.")]
        public bool ResizeFonts { get; set; } = true;

        /// <summary>
        /// Unhooks the form before base disposal; the disposed flag then blocks size events that
        /// still arrive.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (formInfo != null && formInfo.Control != null)
            {
                SetAutoResize((Form)formInfo.Control, false);
            }
            base.Dispose(disposing);
            disposed = true;
        }

        [EditorBrowsable(EditorBrowsableState.Never)]
        public void ShowAboutBox()
        {
            C1.Util.Licensing.ProviderInfo.ShowAboutBox(this);
        }

        [C1Description("SizerLight.ResizingFont", "Fires before the C1SizerLight resizes the font in a control in response to the form being resized.")]
        public event C1SizerLightEventHandler ResizingFont;

        protected void OnResizingFont(C1SizerLightEventArgs e)
        {
            ResizingFont?.Invoke(this, e);
        }

        [C1Description("SizerLight.ResizingControl", "Fires before the C1SizerLight resizes a control in response to the form being resized.")]
        public event C1SizerLightEventHandler ResizingControl;

        protected void OnResizingControl(C1SizerLightEventArgs e)
        {
            ResizingControl?.Invoke(this, e);
        }

        /// <summary>
        /// Turning it back on retakes the snapshot, so scaling starts from the form's current
        /// layout and not from the old one.
        /// </summary>
        [DefaultValue(true)]
        [C1Description("SizerLight.Enabled", "Determines whether controls will be automatically resized with the form at run-time.")]
        public bool Enabled
        {
            get { return enabled; }
            set
            {
                if (enabled != value)
                {
                    enabled = value;
                    if (enabled)
                    {
                        ResetLayout();
                    }
                }
            }
        }

        bool IExtenderProvider.CanExtend(object extendee)
        {
            return extendee is Form;
        }

        void ISupportInitialize.BeginInit()
        {
        }

        void ISupportInitialize.EndInit()
        {
            ResetLayout();
        }

        /// <summary>
        /// Asking about a form other than the attached one attaches to it and detaches the previous
        /// one. The result also reflects Enabled.
        /// </summary>
        [Category("Layout")]
        public bool GetAutoResize(Form frm)
        {
            if (formInfo == null || formInfo.Control != frm)
            {
                SetAutoResize(frm, true);
            }
            return formInfo != null && formInfo.Control == frm && Enabled;
        }

        public void SetAutoResize(Form frm, bool value)
        {
            // The current form is always detached first, whatever frm is, so passing false for any
            // form detaches the attached one.
            if (formInfo != null)
            {
                formInfo.Control.SizeChanged -= OnFormSizeChanged;
                formInfo.Control.Layout -= OnFormLayout;
                formInfo = null;
            }
            if (!value)
            {
                return;
            }
            // Attaching always builds a fresh snapshot from the form's current layout.
            formInfo = new ControlInfo(frm);
            formInfo.Control.SizeChanged += OnFormSizeChanged;
            formInfo.Control.Layout += OnFormLayout;
        }

        private void OnFormLayout(object sender, LayoutEventArgs e)
        {
            // Layout of the form itself (under Mono, with no affected control): apply any pending
            // scale, and treat a form font change as a resize unless a resize pass is running.
            if (e.AffectedControl == null || e.AffectedControl == formInfo.Control)
            {
                ApplyPendingScale();
                if (!resizing && e.AffectedProperty == "Font")
                {
                    OnFormSizeChanged(sender, EventArgs.Empty);
                }
                return;
            }

            // Layout caused by the component's own resize pass is ignored.
            if (resizing)
            {
                return;
            }

            // When the snapshot still matches the control tree, some single-control changes are
            // handled cheaply: child font changes are ignored, a moved control gets the current
            // scale again unless ControlHelper reports it is being resized, PreferredSize is
            // ignored except on a command dock, and a leaf that becomes visible is rescaled.
            if (IsSnapshotCurrent(formInfo))
            {
                if (e.AffectedProperty == "Font")
                {
                    return;
                }
                if (e.AffectedProperty == "Bounds")
                {
                    if (!ControlHelper.IsBeingResized(e.AffectedControl))
                    {
                        ApplyScale(e.AffectedControl);
                    }
                    return;
                }
                if (e.AffectedProperty == "PreferredSize" && !IsCommandDock(e.AffectedControl))
                {
                    return;
                }
                if (e.AffectedProperty == "Visible" && !e.AffectedControl.HasChildren)
                {
                    ApplyScale(e.AffectedControl);
                    return;
                }
            }
            // Any other change, or a tree that no longer matches the snapshot, retakes the
            // snapshot at the current geometry with scales reset to 1.
            ResetLayout();
        }

        private void OnFormSizeChanged(object sender, EventArgs e)
        {
            // Skipped at design time, while minimized and after disposal, so a minimized client
            // area never becomes the scaling base.
            if (enabled && !DesignMode && !IsMinimized && !disposed)
            {
                CheckAutoScale();
                ResizeControls(formInfo);
            }
        }

        /// <summary>
        /// Skipped when minimized so the snapshot is never taken from a minimized form.
        /// </summary>
        private void ResetLayout()
        {
            if (formInfo == null || formInfo.Control == null)
            {
                return;
            }
            if (IsMinimized)
            {
                return;
            }
            formInfo = new ControlInfo(formInfo.Control);
            scaleX = 1d;
            scaleY = 1d;
        }

        private void ApplyScale(Control control)
        {
            if (formInfo == null || formInfo.Control == null)
            {
                return;
            }
            if (IsMinimized)
            {
                return;
            }
            // Only direct children of the form are found in this table; a nested control gets no
            // scale here.
            if (formInfo.Children.Count > 0)
            {
                ControlInfo info = formInfo.Children[control] as ControlInfo;
                if (info != null)
                {
                    info.Scale(scaleX, scaleY);
                }
            }
        }

        private bool IsMinimized
        {
            get
            {
                if (formInfo != null && formInfo.Control != null)
                {
                    Form form = GetParentForm(formInfo.Control);
                    return form != null && form.WindowState == FormWindowState.Minimized;
                }
                return false;
            }
        }

        /// <summary>
        /// The top level passes 0 as fallbacks, so a form recorded with zero client width or height
        /// leaves everything untouched.
        /// </summary>
        private void ResizeControls(ControlInfo info)
        {
            if (!resizing)
            {
                resizing = true;
                ResizeChildren(info, 0d, 0d);
                resizing = false;
            }
        }

        /// <summary>
        /// Compares full type-name strings up the base chain, stopping before System.Object, so the
        /// named type need not be referenced.
        /// </summary>
        private bool IsOfType(Control control, string typeName)
        {
            for (Type type = control.GetType(); !type.ToString().Equals("System.Object"); type = type.BaseType)
            {
                if (type.ToString().Equals(typeName))
                {
                    return true;
                }
            }
            return false;
        }

        private void ResizeChildren(ControlInfo info, double defaultScaleX = 0d, double defaultScaleY = 0d)
        {
            if (info.Children.Count == 0)
            {
                return;
            }

            // Ratio of current to recorded client size, or the parent level's ratio when the
            // recorded size is 0. For example 400x300 grown to 600x450 gives 1.5 on each axis.
            Rectangle original = info.ClientRectangle;
            Rectangle current = ControlHelper.GetClientRectangle(info.Control);
            double ratioX = original.Width > 0 ? (double)current.Width / original.Width : defaultScaleX;
            double ratioY = original.Height > 0 ? (double)current.Height / original.Height : defaultScaleY;

            // A docking tab inside a command dock that reports a ratio of exactly 1 takes the
            // parent level's ratio instead.
            if (IsDockingTabInCommandDock(info.Control))
            {
                if (ratioX == 1d && defaultScaleX != 0d)
                {
                    ratioX = defaultScaleX;
                }
                if (ratioY == 1d && defaultScaleY != 0d)
                {
                    ratioY = defaultScaleY;
                }
            }

            // A zero ratio (collapsed area or zero fallback) leaves this level untouched.
            if (ratioX == 0d || ratioY == 0d)
            {
                return;
            }

            // Saved so that ApplyScale can later rescale single controls with the same ratios.
            scaleX = ratioX;
            scaleY = ratioY;
            // Fonts follow the smaller ratio, so text never grows past either dimension; 1.5 by
            // 1.2 gives 1.2.
            double fontScale = Math.Min(ratioX, ratioY);

            foreach (object key in info.Children.Keys)
            {
                ControlInfo child = (ControlInfo)info.Children[key];
                Control control = child.Control;

                Form form = GetParentForm(control);
                if (form != null && form.WindowState == FormWindowState.Minimized)
                {
                    // A minimized ancestor form ends the whole pass at this level, not only this
                    // child.
                    return;
                }

                // A docked control is placed by its parent's docking, so only its children are
                // scaled, with this level's ratios as the fallback. Auto-sizing sizers and
                // excluded types keep their own children here too.
                if (control.Dock != DockStyle.None)
                {
                    // Children of a C1Sizer that sizes itself automatically are left to that
                    // sizer.
                    C1Sizer sizer = control as C1Sizer;
                    if (control.Controls.Count > 0 && (sizer == null || sizer.AutoSizeMode == SizerAutoSizeMode.None)
                        && !ExcludedTypes.Contains(control.GetType().Name))
                    {
                        ResizeChildren(child, ratioX, ratioY);
                    }
                    continue;
                }

                // C1OutPage controls are skipped along with their children.
                if (IsOfType(control, "C1.Win.Command.C1OutPage"))
                {
                    continue;
                }

                Control parent = control.Parent;
                C1Sizer parentSizer = parent as C1Sizer;
                if (parentSizer != null && parentSizer.AutoSizeMode != SizerAutoSizeMode.None)
                {
                    continue;
                }

                // Zero-size scroll bars are skipped, and so are ones that were recorded at the
                // parent's right edge, unless the parent is a form.
                if (control is VScrollBar && parent != null)
                {
                    if (control.Width == 0 || control.Height == 0)
                    {
                        continue;
                    }
                    if (child.OriginalBounds.Right >= original.Right && !(parent is Form))
                    {
                        continue;
                    }
                }

                // Same rule for horizontal bars, using the bottom edge.
                if (control is HScrollBar && parent != null)
                {
                    if (control.Width == 0 || control.Height == 0)
                    {
                        continue;
                    }
                    if (child.OriginalBounds.Bottom >= original.Bottom && !(parent is Form))
                    {
                        continue;
                    }
                }

                // A DropDown combo's text selection is saved here and restored after the bounds
                // and font are set.
                int selectionStart = 0;
                int selectionLength = 0;
                ComboBox combo = control as ComboBox;
                if (combo != null && combo.DropDownStyle == ComboBoxStyle.DropDown)
                {
                    selectionStart = combo.SelectionStart;
                    selectionLength = combo.SelectionLength;
                }

                // The same args object goes to ResizingControl and ResizingFont; canceling the
                // first skips the control entirely.
                C1SizerLightEventArgs args = new C1SizerLightEventArgs(control);
                OnResizingControl(args);
                if (args.Cancel)
                {
                    continue;
                }

                // Always starts from the recorded bounds, not the current ones, so repeated
                // resizes do not add up rounding.
                Rectangle bounds = child.OriginalBounds;
                int scrollX = 0;
                int scrollY = 0;
                Panel panel = control.Parent as Panel;
                if (panel != null)
                {
                    scrollX = panel.AutoScrollPosition.X;
                    scrollY = panel.AutoScrollPosition.Y;
                }

                // Position is scaled from the client origin, and a parent panel's scroll offset is
                // added. For example X 100 at ratio 1.5 with no scroll gives 150.
                bounds.X = (int)(ratioX * (bounds.X - current.X)) + current.X + scrollX;
                bounds.Y = (int)(ratioY * (bounds.Y - current.Y)) + current.Y + scrollY;
                bounds.Width = (int)(ratioX * bounds.Width);
                bounds.Height = (int)(ratioY * bounds.Height);

                if (control.Bounds != bounds)
                {
                    // child.Bounds keeps the bounds last applied.
                    control.Bounds = bounds;
                    child.Bounds = bounds;
                }

                // Fonts scale only when ResizeFonts is on, the control has its own font or sits
                // directly on the form, and there is no auto-scale mismatch.
                if (ResizeFonts && fontScale > 0d && !InheritsScaledFont(control) && !scaleMismatch)
                {
                    OnResizingFont(args);
                    if (!args.Cancel)
                    {
                        Font font = control.Font;
                        // Computed from the recorded font size with a 2-point floor; for example
                        // 8.25 at 1.2 gives 9.9.
                        float size = (float)(child.FontSize * fontScale);
                        if (size < 2f)
                        {
                            size = 2f;
                        }
                        if (size != font.Size)
                        {
                            control.Font = new Font(font.Name, size, font.Style);
                        }
                    }
                }

                if (combo != null && combo.DropDownStyle == ComboBoxStyle.DropDown)
                {
                    combo.SelectionStart = selectionStart;
                    // The selection length is kept only while the combo has focus.
                    combo.SelectionLength = combo.Focused ? selectionLength : 0;
                }

                if (control.Controls.Count > 0)
                {
                    C1Sizer sizer = control as C1Sizer;
                    if ((sizer == null || sizer.AutoSizeMode == SizerAutoSizeMode.None)
                        && !ExcludedTypes.Contains(control.GetType().Name))
                    {
                        // Recurses with this level's ratios as the fallback for children whose
                        // recorded size is 0.
                        ResizeChildren(child, ratioX, ratioY);
                    }
                }
            }
        }

        private bool IsCommandDock(Control control)
        {
            return IsOfType(control, "C1.Win.Command.C1CommandDock");
        }

        private bool IsDockingTabInCommandDock(Control control)
        {
            return IsOfType(control, "C1.Win.Command.C1DockingTab") && IsCommandDock(control.Parent);
        }

        /// <summary>
        /// Returns false (scale this control) when its nonpublic ShouldSerializeFont reports a font
        /// set on the control itself, or when its parent is the form. Otherwise the font is taken
        /// as inherited from a parent that has already been scaled.
        /// </summary>
        private bool InheritsScaledFont(Control control)
        {
            MethodInfo shouldSerializeFont = control.GetType().GetMethod("ShouldSerializeFont", BindingFlags.Instance | BindingFlags.NonPublic);
            if (shouldSerializeFont != null && (bool)shouldSerializeFont.Invoke(control, null))
            {
                return false;
            }
            Control parent = control.Parent;
            if (parent != null && parent == formInfo.Control)
            {
                return false;
            }
            return true;
        }

        private Form GetParentForm(Control control)
        {
            for (; control != null; control = control.Parent)
            {
                Form form = control as Form;
                if (form != null)
                {
                    return form;
                }
            }
            return null;
        }

        /// <summary>
        /// Recursive: the counts must match and every current child must be in the snapshot, at
        /// every depth.
        /// </summary>
        private bool IsSnapshotCurrent(ControlInfo info)
        {
            if (info.Control.Controls.Count != info.Children.Count)
            {
                return false;
            }
            foreach (Control control in info.Control.Controls)
            {
                if (!info.Children.Contains(control))
                {
                    return false;
                }
                ControlInfo child = (ControlInfo)info.Children[control];
                if (!IsSnapshotCurrent(child))
                {
                    return false;
                }
            }
            return true;
        }

        /// <summary>
        /// In Font mode a design font height more than 1 pixel away from the current one is a
        /// mismatch. In Dpi mode the average design dimension is compared with the form's
        /// DeviceDpi, so 96 on a 144 DPI display is a mismatch. Other modes leave the flag
        /// unchanged.
        /// </summary>
        private void CheckAutoScale()
        {
            if (!checkScale)
            {
                return;
            }
            checkScale = false;

            Form form = formInfo?.Control as Form;
            if (form == null)
            {
                return;
            }

            switch (form.AutoScaleMode)
            {
                case AutoScaleMode.Font:
                    scaleMismatch = Math.Abs(form.AutoScaleDimensions.Height - form.Font.Height) > 1f;
                    break;
                case AutoScaleMode.Dpi:
                    int designDpi = (int)((form.AutoScaleDimensions.Width + form.AutoScaleDimensions.Height) / 2f);
                    scaleMismatch = designDpi != GetDpi(form);
                    break;
            }
        }

        /// <summary>
        /// Runs one resize pass with font scaling suppressed, retakes the snapshot at the new
        /// geometry, and then clears the flag.
        /// </summary>
        private void ApplyPendingScale()
        {
            if (!scaleMismatch)
            {
                return;
            }
            OnFormSizeChanged(formInfo.Control, EventArgs.Empty);
            ResetLayout();
            scaleMismatch = false;
        }

        private int GetDpi(Control control)
        {
            return control.DeviceDpi;
        }
    }
}
