namespace FuelModelForm
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class ModelCodeBrowse : FuelStdMainBrowse.MainBrowseControl
    {
    public ModelCodeBrowse() : base()
    {
        this.CreateGrid += new FuelStdBrowseCtrl.StandardBrowseControl.CreateGridEventHandler(this.ModelCodeBrowse_CreateGrid);
        this.CreateReportClass += new FuelStdMainBrowse.MainBrowseControl.CreateReportClassEventHandler(this.ModelCodeBrowse_CreateReportClass);

        //This call is required by the Component Designer.
        this.InitializeComponent();
    }

    //UserControl overrides dispose to clean up the component list.
    [global::System.Diagnostics.DebuggerNonUserCode()]
    protected override void Dispose(bool disposing)
    {
        if (disposing && this.components != null)
        {
            this.components.Dispose();
        }

        base.Dispose(disposing);
    }

    //Required by the Component Designer
    private global::System.ComponentModel.IContainer components;

    //NOTE: The following procedure is required by the Component Designer
    //It can be modified using the Component Designer.
    //Do not modify it using the code editor.
    [global::System.Diagnostics.DebuggerStepThrough()]
    private void InitializeComponent()
    {
        this.components = new global::System.ComponentModel.Container();
    }
    }

}
