namespace FuelModelForm
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class ModelCodeForm : FuelStandard.StandardForm
    {
    public ModelCodeForm() : base()
    {
        this.GetInitialSettings += new FuelStandard.StandardForm.GetInitialSettingsEventHandler(this.ModelCodeForm_GetInitialSettings);
        this.CreateDataClass += new FuelStandard.StandardForm.CreateDataClassEventHandler(this.ModelCodeForm_CreateDataClass);

        //This call is required by the designer.
        this.InitializeComponent();
    }

    //Form overrides dispose to clean up the component list.
    [global::System.Diagnostics.DebuggerNonUserCode()]
    protected override void Dispose(bool disposing)
    {
        try
        {
            if (disposing && this.components != null)
            {
                this.components.Dispose();
            }
        }
        finally
        {
            base.Dispose(disposing);
        }
    }

    //Required by the Windows Form Designer
    private global::System.ComponentModel.IContainer components;

    //NOTE: The following procedure is required by the Windows Form Designer
    //It can be modified using the Windows Form Designer.  
    //Do not modify it using the code editor.
    [global::System.Diagnostics.DebuggerStepThrough()]
    private void InitializeComponent()
    {
        this.SuspendLayout();
        // 
        // TaxCodeForm
        // 
        this.AutoScaleDimensions = new global::System.Drawing.SizeF(6f, 13f);
        this.AutoScaleMode = global::System.Windows.Forms.AutoScaleMode.Font;
        this.ClientSize = new global::System.Drawing.Size(642, 366);
        this.Name = "TaxCodeForm";
        this.Text = "TaxCodeForm";
        this.ResumeLayout(false);
        this.PerformLayout();
    }
    }

}
