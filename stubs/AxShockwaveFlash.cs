// Stands in for the Flash player ActiveX control AxShockwaveFlashObjects.AxShockwaveFlash (the About
// boxes' animations). ActiveX can't be hosted here, so this is a plain control: it paints its BGColor,
// keeps the movie, the loop flag and the variables set, and plays nothing.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Windows.Forms;

namespace AxShockwaveFlashObjects
{
    public class AxShockwaveFlash : Control, ISupportInitialize
    {
        readonly Dictionary<string, string> variables = new Dictionary<string, string>();
        string movie = "";
        string bgColor = "";

        public AxShockwaveFlash()
        {
            SetStyle(ControlStyles.OptimizedDoubleBuffer | ControlStyles.AllPaintingInWmPaint | ControlStyles.UserPaint, true);
        }

        public void BeginInit() { }
        public void EndInit() { }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public AxHost.State OcxState { get; set; }

        public string Movie
        {
            get { return movie; }
            set { movie = value ?? ""; }
        }

        public bool Loop { get; set; }

        // "RRGGBB" in hex, as the player takes it; painted as the background
        public string BGColor
        {
            get { return bgColor; }
            set
            {
                bgColor = value ?? "";
                int rgb;
                if (int.TryParse(bgColor.TrimStart('#'), NumberStyles.HexNumber, CultureInfo.InvariantCulture, out rgb))
                    BackColor = Color.FromArgb(255, Color.FromArgb(rgb));
                Invalidate();
            }
        }

        // nothing is played, so there is nothing to start, stop or rewind
        public void Play() { }
        public void Stop() { }
        public void Rewind() { }

        public void SetVariable(string name, string value)
        {
            variables[name] = value ?? "";
        }

        public string GetVariable(string name)
        {
            string value;
            return variables.TryGetValue(name, out value) ? value : "";
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            e.Graphics.Clear(BackColor);
            base.OnPaint(e);
        }
    }
}
