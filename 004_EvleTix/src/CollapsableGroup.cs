/*
 * A Windows Forms container control that hosts child controls under a docked caption bar and can
 * shrink to that bar's height. The caption bar paints the caption text and a plus or minus button,
 * and a mouse press inside the button toggles IsCollapsed, whose setter resizes the control. The
 * Resize handler records the size only while expanded, so collapsing and then expanding restores
 * the last expanded size. Each appearance property stores its value and invalidates the caption
 * bar or the control, so the next paint picks it up.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace EvleTix
{
    /// <summary>
    /// ParentControlDesigner makes the designer treat this control as a container, so child
    /// controls can be dropped onto it at design time.
    /// </summary>
    [Designer("System.Windows.Forms.Design.ParentControlDesigner")]
    public class CollapsableGroup : UserControl
    {

        private Container components = null;

        private bool m_boolIsCollapsed = false;
        private string m_strControlCaption = "CollapsableGroup";
        private bool m_boolHasShadow = false;
        private Color m_clrCaptionColor = Color.White;
        private Color m_clrCaptionShadowColor = Color.Black;
        private Color m_clrCaptionBarBackColor = SystemColors.ControlDarkDark;
        private Color m_clrControlBorderColor = SystemColors.ControlDarkDark;
        protected PictureBox picCaptionbar;
        /// <summary>
        /// Button area in caption-bar coordinates, 12x12 at (4,4); both the caption paint and the
        /// mouse hit test use it.
        /// </summary>
        private Rectangle m_rctControlBtn;
        /// <summary>
        /// Size to restore when expanding; only updated while the control is expanded.
        /// </summary>
        private Size m_szInitArea;
        private Size m_szResizeToSize;

        public CollapsableGroup()
        {
            InitializeComponent();
            // Captured after InitializeComponent sets 158x88, so the first expand returns to 88
            // pixels high unless a resize happened in between.
            m_szInitArea = this.Size;
            m_rctControlBtn = new Rectangle(new Point(4, 4), new Size(12, 12));
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (components != null) components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            picCaptionbar = new PictureBox();
            this.SuspendLayout();

            picCaptionbar.BackColor = SystemColors.ControlDarkDark;
            picCaptionbar.Dock = DockStyle.Top;
            picCaptionbar.Name = "picCaptionbar";
            picCaptionbar.Size = new Size(158, 21);
            picCaptionbar.TabIndex = 0;
            picCaptionbar.TabStop = false;
            picCaptionbar.Tag = "Caption Bar";
            picCaptionbar.Paint += new PaintEventHandler(this.picCaptionbar_Paint);
            picCaptionbar.MouseDown += new MouseEventHandler(this.picCaptionbar_MouseDown);

            Controls.AddRange(new Control[] { picCaptionbar });
            this.Name = "CollapsableGroup";
            this.Size = new Size(158, 88);
            this.Resize += new EventHandler(this.CollapsableGroup_Resize);
            this.Paint += new PaintEventHandler(this.CollapsableGroup_Paint);
            this.ResumeLayout(false);
        }

        private void CollapsableGroup_Paint(object sender, PaintEventArgs e)
        {
            Graphics g = e.Graphics;
            g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality;
            g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit;

            using (Pen borderPen = new Pen(ControlBorderColor))
            {
                // The rectangle starts at y=20, under the 21-pixel caption bar. For a height of 88
                // it is 67 high, so its bottom edge lands on row 87, the last visible row; Width -
                // 1 does the same horizontally.
                g.DrawRectangle(borderPen, 0, 20, Width - 1, Height - 21);
            }
        }

        private void CollapsableGroup_Resize(object sender, EventArgs e)
        {
            // Repaints at once so the border follows the new dimensions.
            Refresh();

            // Collapsing sets the flag before changing Size, so the Resize raised by that change
            // is skipped here and the expanded height survives.
            if (!IsCollapsed)
            {
                m_szInitArea = this.Size;
            }

        }

        [DefaultValue(false), Category("Behavior")]
        public bool IsCollapsed
        {
            get { return m_boolIsCollapsed; }
            set
            {
                m_boolIsCollapsed = value;
                // Runs even when the value is unchanged, which re-applies the same size.
                setControlState();
            }
        }//IsCollapsed

        private void setControlState()
        {

            // Keeps the stored width and uses the bar height, e.g. 158x88 becomes 158x21; a width
            // change made while collapsed is not recorded, so expanding reverts to the stored
            // width.
            if (IsCollapsed)
            {
                this.Size = new Size(m_szInitArea.Width, picCaptionbar.Height);
            }

            if (!IsCollapsed)
            {
                this.Size = new Size(m_szInitArea.Width, m_szInitArea.Height);
            }

        }

        private void picCaptionbar_Paint(object sender, PaintEventArgs e)
        {
            Graphics g = e.Graphics;
            // Same 12x12 button moved one pixel right and down, to (5,5), to draw a drop shadow.
            Rectangle m_rctControlBtnShadow = new Rectangle(m_rctControlBtn.X + 1,
                                                            m_rctControlBtn.Y + 1,
                                                            m_rctControlBtn.Width,
                                                            m_rctControlBtn.Height);
            g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality;
            g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit;

            //---- Draw Caption
            if (HasShadow)
            {
                // The shadow sits one pixel right and below the main text at (18,4), which starts
                // just past the button's right edge at x=16.
                g.DrawString(Caption, Font, new SolidBrush(CaptionShadowColor), 19, 5);
            }//HasShadow
            g.DrawString(Caption, Font, new SolidBrush(CaptionColor), 18, 4);

            using (Pen penWhite = new Pen(Color.White, 3.0f))
            using (Pen penBlack = new Pen(Color.Black, 3.0f))
            {
                if (!IsCollapsed)
                {
                    // The black line is offset one pixel under the white line, giving a shadowed
                    // minus sign centred on y=10 inside the button.
                    g.DrawLine(penBlack, 6, 11, 16, 11);

                    g.DrawLine(penWhite, 5, 10, 15, 10);
                    g.DrawRectangle(Pens.Black, m_rctControlBtnShadow);
                    g.DrawRectangle(Pens.White, m_rctControlBtn);
                }//!IsCollapsed

                if (IsCollapsed)
                {
                    g.DrawLine(penBlack, 6, 11, 16, 11);
                    // The vertical line added in the collapsed state turns the minus sign into a
                    // plus sign.
                    g.DrawLine(penBlack, 11, 6, 11, 16);

                    g.DrawLine(penWhite, 5, 10, 15, 10);
                    g.DrawLine(penWhite, 10, 5, 10, 15);
                    g.DrawRectangle(Pens.Black, m_rctControlBtnShadow);
                    g.DrawRectangle(Pens.White, m_rctControlBtn);
                }//IsCollapsed

            } // using
        }//picCaptionbar_Paint

        [DefaultValue("CollapsableGroup"), Category("Appearance")]
        public string Caption
        {
            get { return m_strControlCaption; }
            set
            {
                m_strControlCaption = value;
                picCaptionbar.Invalidate();
            }
        }//Caption

        [DefaultValue(false), Category("Behavior")]
        public bool HasShadow
        {
            get { return m_boolHasShadow; }
            set
            {
                m_boolHasShadow = value;
                picCaptionbar.Invalidate();
            }
        }//HasShadow

        [Category("Appearance")]
        public Color CaptionColor
        {
            get { return m_clrCaptionColor; }
            set
            {
                m_clrCaptionColor = value;
                picCaptionbar.Invalidate();
            }
        }//CaptionColor

        /// <summary>
        /// The designer finds the Reset and ShouldSerialize methods by name, even when private, to
        /// reset the property and to decide whether to write it into generated code.
        /// </summary>
        private void ResetCaptionColor()
        {
            CaptionColor = Color.White;
        }

        private bool ShouldSerializeCaptionColor()
        {
            return (CaptionColor != Color.White);
        }

        [Category("Appearance")]
        public Color CaptionShadowColor
        {
            get { return m_clrCaptionShadowColor; }
            set
            {
                m_clrCaptionShadowColor = value;
                picCaptionbar.Invalidate();
            }
        }//CaptionShadowColor

        private void ResetCaptionShadowColor()
        {
            CaptionShadowColor = Color.Black;
        }

        private bool ShouldSerializeCaptionShadowColor()
        {
            return (CaptionShadowColor != Color.Black);
        }

        [Category("Appearance")]
        public Color CaptionBarBackColor
        {
            get { return m_clrCaptionBarBackColor; }
            set
            {
                m_clrCaptionBarBackColor = value;
                // Also sets the picture box's own BackColor, which fills the bar behind the
                // painted text and button.
                picCaptionbar.BackColor = value;
                picCaptionbar.Invalidate();
            }
        }//CaptionBarBackColor


        [Category("Appearance")]
        public Color ControlBorderColor
        {
            get { return m_clrControlBorderColor; }
            set
            {
                m_clrControlBorderColor = value;
                // Invalidates the control itself because the border is drawn by
                // CollapsableGroup_Paint, not by the caption bar.
                Invalidate();
            }
        }//ControlBorderColor

        public void ResetControlBorderColor()
        {
            ControlBorderColor = SystemColors.ControlDarkDark;
        }

        public bool ShouldSerializeControlBorderColor()
        {
            return (ControlBorderColor != SystemColors.ControlDarkDark);
        }

        private void picCaptionbar_MouseDown(object sender, MouseEventArgs e)
        {
            Point ptCursor = new Point(e.X, e.Y);

            // The point is relative to picCaptionbar, the same space as the button; Contains takes
            // x and y from 4 to 15, excluding the right and bottom edges.
            if (m_rctControlBtn.Contains(ptCursor))
            {
                IsCollapsed = !IsCollapsed;
            }
        }//picCaptionbar_MouseDown

        /// <summary>
        /// Only stores the value; expanding uses m_szInitArea, not this size.
        /// </summary>
        [Category("Layout")]
        public Size ExpandToSize
        {
            get { return m_szResizeToSize; }
            set { m_szResizeToSize = value; }
        }
    }
}
