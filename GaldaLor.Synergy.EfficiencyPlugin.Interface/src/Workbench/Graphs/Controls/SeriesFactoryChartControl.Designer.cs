namespace GaldaLor.Synergy.EfficiencyPlugin.Interface.Workbench.Graphs.Controls
{
    public partial class SeriesFactoryChartControl
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            Dundas.Charting.WinControl.ChartArea chartArea1 = new Dundas.Charting.WinControl.ChartArea();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(SeriesFactoryChartControl));
            Dundas.Charting.WinControl.Legend legend1 = new Dundas.Charting.WinControl.Legend();
            Dundas.Charting.WinControl.Series series1 = new Dundas.Charting.WinControl.Series();
            Dundas.Charting.WinControl.Series series2 = new Dundas.Charting.WinControl.Series();
            Dundas.Charting.WinControl.Title title1 = new Dundas.Charting.WinControl.Title();
            this.chart1 = new Dundas.Charting.WinControl.Chart();
            ((System.ComponentModel.ISupportInitialize)(this.chart1)).BeginInit();
            this.SuspendLayout();
            // 
            // chart1
            // 
            chartArea1.AxisX.LabelStyle.Format = "N0";
            chartArea1.AxisX.MajorGrid.Enabled = false;
            chartArea1.Name = "Default";
            this.chart1.ChartAreas.Add(chartArea1);
            resources.ApplyResources(this.chart1, "chart1");
            legend1.Docking = Dundas.Charting.WinControl.LegendDocking.Bottom;
            legend1.EquallySpacedItems = true;
            legend1.MaxAutoSize = 100F;
            legend1.Name = "Default";
            this.chart1.Legends.Add(legend1);
            this.chart1.Name = "chart1";
            this.chart1.PaletteCustomColors = new System.Drawing.Color[] {
                System.Drawing.Color.FromArgb(0, 103, 197),
                System.Drawing.Color.FromArgb(97, 99, 101),
                System.Drawing.Color.FromArgb(178, 180, 179),
                System.Drawing.Color.White,
                System.Drawing.Color.FromArgb(206, 207, 208)};
            series1.BorderColor = System.Drawing.Color.FromArgb(64, 64, 64);
            series1.ChartType = "StackedColumn";
            series1.Name = "Series1";
            series1.ShadowOffset = 1;
            series2.BorderColor = System.Drawing.Color.FromArgb(64, 64, 64);
            series2.ChartType = "StackedColumn";
            series2.Name = "Series2";
            series2.ShadowOffset = 1;
            this.chart1.Series.Add(series1);
            this.chart1.Series.Add(series2);
            title1.Alignment = System.Drawing.ContentAlignment.MiddleLeft;
            title1.Color = System.Drawing.Color.FromArgb(0, 103, 197);
            title1.Font = new System.Drawing.Font("Arial", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            title1.Name = "Title1";
            title1.Text = "Disk Requirement, Stacked, By Year";
            this.chart1.Titles.Add(title1);
            // 
            // SeriesFactoryChartControl
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.chart1);
            this.MaximumSize = new System.Drawing.Size(600, 450);
            this.MinimumSize = new System.Drawing.Size(200, 200);
            this.Name = "SeriesFactoryChartControl";
            this.Load += new System.EventHandler(this.Control_Load);
            ((System.ComponentModel.ISupportInitialize)(this.chart1)).EndInit();
            this.ResumeLayout(false);
        }

        #endregion

        private Dundas.Charting.WinControl.Chart chart1;
    }
}
