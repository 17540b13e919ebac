/*
 * Builds the form's controls from resources and binds the printer combo box and read-only size
 * boxes to the 印刷機 table.
 */
#pragma warning disable 436
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DrawMarker
{
    public partial class G001左右支架型一frm : System.Windows.Forms.Form
    {
        /// <summary>
        /// Layout stays suspended until every control is attached, then is resumed and recalculated
        /// once.
        /// </summary>
        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            var resources = new System.ComponentModel.ComponentResourceManager(typeof(G001左右支架型一frm));
            this.GroupBox3 = new System.Windows.Forms.GroupBox();
            this.TextBox3 = new System.Windows.Forms.TextBox();
            this.TextBox2 = new System.Windows.Forms.TextBox();
            this.TextBox1 = new System.Windows.Forms.TextBox();
            this.Label18 = new System.Windows.Forms.Label();
            this.Label19 = new System.Windows.Forms.Label();
            this.Label20 = new System.Windows.Forms.Label();
            this.Label21 = new System.Windows.Forms.Label();
            this.Label22 = new System.Windows.Forms.Label();
            this.Label23 = new System.Windows.Forms.Label();
            this.GroupBox5 = new System.Windows.Forms.GroupBox();
            this.TextBox5 = new System.Windows.Forms.TextBox();
            this.Label10 = new System.Windows.Forms.Label();
            this.Label8 = new System.Windows.Forms.Label();
            this.Button2 = new System.Windows.Forms.Button();
            this.Button1 = new System.Windows.Forms.Button();
            this.TitlePictureBox = new System.Windows.Forms.PictureBox();
            this.PictureBox5 = new System.Windows.Forms.PictureBox();
            this.GroupBox2 = new System.Windows.Forms.GroupBox();
            this.Label7 = new System.Windows.Forms.Label();
            this.TextBox4 = new System.Windows.Forms.TextBox();
            this.RadioButton4 = new System.Windows.Forms.RadioButton();
            this.RadioButton3 = new System.Windows.Forms.RadioButton();
            this.RadioButton2 = new System.Windows.Forms.RadioButton();
            this.RadioButton1 = new System.Windows.Forms.RadioButton();
            this.TabControl1 = new System.Windows.Forms.TabControl();
            this.TabPage1 = new System.Windows.Forms.TabPage();
            this.Label37 = new System.Windows.Forms.Label();
            this.Label33 = new System.Windows.Forms.Label();
            this.GroupBox8 = new System.Windows.Forms.GroupBox();
            this.CheckBox4 = new System.Windows.Forms.CheckBox();
            this.CheckBox3 = new System.Windows.Forms.CheckBox();
            this.CheckBox2 = new System.Windows.Forms.CheckBox();
            this.CheckBox1 = new System.Windows.Forms.CheckBox();
            this.TabPage2 = new System.Windows.Forms.TabPage();
            this.GroupBox6 = new System.Windows.Forms.GroupBox();
            this.combPrintName = new System.Windows.Forms.ComboBox();
            this.印刷機BindingSource = new System.Windows.Forms.BindingSource(components);
            this.DrawMakerDataSet = new DrawMarker.DrawMakerDataSet();
            this.Label5 = new System.Windows.Forms.Label();
            this.Label6 = new System.Windows.Forms.Label();
            this.Label9 = new System.Windows.Forms.Label();
            this.TexPrintMinHd = new System.Windows.Forms.TextBox();
            this.TexPrintMinWd = new System.Windows.Forms.TextBox();
            this.labPrintUnit = new System.Windows.Forms.Label();
            this.TexPrintMaxHd = new System.Windows.Forms.TextBox();
            this.TexPrintMaxWd = new System.Windows.Forms.TextBox();
            this.Label13 = new System.Windows.Forms.Label();
            this.Label14 = new System.Windows.Forms.Label();
            this.Label15 = new System.Windows.Forms.Label();
            this.txtGrip_Size = new System.Windows.Forms.TextBox();
            this.Label16 = new System.Windows.Forms.Label();
            this.Label25 = new System.Windows.Forms.Label();
            this.GroupBox12 = new System.Windows.Forms.GroupBox();
            this.CheckBox8 = new System.Windows.Forms.CheckBox();
            this.CheckBox7 = new System.Windows.Forms.CheckBox();
            this.CheckBox6 = new System.Windows.Forms.CheckBox();
            this.GroupBox14 = new System.Windows.Forms.GroupBox();
            this.txtGap_W = new System.Windows.Forms.TextBox();
            this.Label27 = new System.Windows.Forms.Label();
            this.Label28 = new System.Windows.Forms.Label();
            this.Label17 = new System.Windows.Forms.Label();
            this.Label30 = new System.Windows.Forms.Label();
            this.txtPaper_Gap = new System.Windows.Forms.TextBox();
            this.Label24 = new System.Windows.Forms.Label();
            this.txtGap_H = new System.Windows.Forms.TextBox();
            this.Label31 = new System.Windows.Forms.Label();
            this.TabPage3 = new System.Windows.Forms.TabPage();
            this.Label4 = new System.Windows.Forms.Label();
            this.GroupBox9 = new System.Windows.Forms.GroupBox();
            this.LabSuggestionMessage = new System.Windows.Forms.Label();
            this.Label39 = new System.Windows.Forms.Label();
            this.ListBox1 = new System.Windows.Forms.ListBox();
            this.Label36 = new System.Windows.Forms.Label();
            this.Button3 = new System.Windows.Forms.Button();
            this.GroupBox11 = new System.Windows.Forms.GroupBox();
            this.txtAppraiseNumber = new System.Windows.Forms.TextBox();
            this.Label26 = new System.Windows.Forms.Label();
            this.GroupBox1 = new System.Windows.Forms.GroupBox();
            this.Label1 = new System.Windows.Forms.Label();
            this.Label2 = new System.Windows.Forms.Label();
            this.Label3 = new System.Windows.Forms.Label();
            this.labLin = new System.Windows.Forms.Label();
            this.labPaper = new System.Windows.Forms.Label();
            this.GroupBox4 = new System.Windows.Forms.GroupBox();
            this.comPaperUnit = new System.Windows.Forms.ComboBox();
            this.LabPaperHd = new System.Windows.Forms.Label();
            this.LabPaperWd = new System.Windows.Forms.Label();
            this.Label11 = new System.Windows.Forms.Label();
            this.Label12 = new System.Windows.Forms.Label();
            this.ToolTip1 = new System.Windows.Forms.ToolTip(this.components);
            this.印刷機TableAdapter = new DrawMarker.DrawMakerDataSetTableAdapters.印刷機TableAdapter();
            this.GroupBox7 = new System.Windows.Forms.GroupBox();
            this.labModel_H = new System.Windows.Forms.Label();
            this.labModel_W = new System.Windows.Forms.Label();
            this.Label29 = new System.Windows.Forms.Label();
            this.Label32 = new System.Windows.Forms.Label();
            this.印工BindingSource = new System.Windows.Forms.BindingSource(components);
            this.印工TableAdapter = new DrawMarker.DrawMakerDataSetTableAdapters.印工TableAdapter();
            System.Windows.Forms.Label 咬口尺寸Label = new System.Windows.Forms.Label();
            this.GroupBox3.SuspendLayout();
            this.GroupBox5.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.TitlePictureBox)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.PictureBox5)).BeginInit();
            this.GroupBox2.SuspendLayout();
            this.TabControl1.SuspendLayout();
            this.TabPage1.SuspendLayout();
            this.GroupBox8.SuspendLayout();
            this.TabPage2.SuspendLayout();
            this.GroupBox6.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.印刷機BindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.DrawMakerDataSet)).BeginInit();
            this.GroupBox12.SuspendLayout();
            this.GroupBox14.SuspendLayout();
            this.TabPage3.SuspendLayout();
            this.GroupBox9.SuspendLayout();
            this.GroupBox11.SuspendLayout();
            this.GroupBox1.SuspendLayout();
            this.GroupBox4.SuspendLayout();
            this.GroupBox7.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.印工BindingSource)).BeginInit();
            this.SuspendLayout();
            //
            //咬口尺寸Label
            //
            咬口尺寸Label.AccessibleDescription = null;
            咬口尺寸Label.AccessibleName = null;
            resources.ApplyResources(咬口尺寸Label, "咬口尺寸Label");
            咬口尺寸Label.Font = null;
            咬口尺寸Label.Name = "咬口尺寸Label";
            this.ToolTip1.SetToolTip(咬口尺寸Label, resources.GetString("咬口尺寸Label.ToolTip"));
            //
            //GroupBox3
            //
            this.GroupBox3.AccessibleDescription = null;
            this.GroupBox3.AccessibleName = null;
            resources.ApplyResources(this.GroupBox3, "GroupBox3");
            this.GroupBox3.BackgroundImage = null;
            this.GroupBox3.Controls.Add(this.TextBox3);
            this.GroupBox3.Controls.Add(this.TextBox2);
            this.GroupBox3.Controls.Add(this.TextBox1);
            this.GroupBox3.Controls.Add(this.Label18);
            this.GroupBox3.Controls.Add(this.Label19);
            this.GroupBox3.Controls.Add(this.Label20);
            this.GroupBox3.Controls.Add(this.Label21);
            this.GroupBox3.Controls.Add(this.Label22);
            this.GroupBox3.Controls.Add(this.Label23);
            this.GroupBox3.Font = null;
            this.GroupBox3.Name = "GroupBox3";
            this.GroupBox3.TabStop = false;
            this.ToolTip1.SetToolTip(this.GroupBox3, resources.GetString("GroupBox3.ToolTip"));
            //
            //TextBox3
            //
            this.TextBox3.AccessibleDescription = null;
            this.TextBox3.AccessibleName = null;
            resources.ApplyResources(this.TextBox3, "TextBox3");
            this.TextBox3.BackgroundImage = null;
            this.TextBox3.Font = null;
            this.TextBox3.Name = "TextBox3";
            this.ToolTip1.SetToolTip(this.TextBox3, resources.GetString("TextBox3.ToolTip"));
            //
            //TextBox2
            //
            this.TextBox2.AccessibleDescription = null;
            this.TextBox2.AccessibleName = null;
            resources.ApplyResources(this.TextBox2, "TextBox2");
            this.TextBox2.BackgroundImage = null;
            this.TextBox2.Font = null;
            this.TextBox2.Name = "TextBox2";
            this.ToolTip1.SetToolTip(this.TextBox2, resources.GetString("TextBox2.ToolTip"));
            //
            //TextBox1
            //
            this.TextBox1.AccessibleDescription = null;
            this.TextBox1.AccessibleName = null;
            resources.ApplyResources(this.TextBox1, "TextBox1");
            this.TextBox1.BackColor = System.Drawing.SystemColors.Window;
            this.TextBox1.BackgroundImage = null;
            this.TextBox1.Font = null;
            this.TextBox1.Name = "TextBox1";
            this.ToolTip1.SetToolTip(this.TextBox1, resources.GetString("TextBox1.ToolTip"));
            //
            //Label18
            //
            this.Label18.AccessibleDescription = null;
            this.Label18.AccessibleName = null;
            resources.ApplyResources(this.Label18, "Label18");
            this.Label18.Font = null;
            this.Label18.Name = "Label18";
            this.ToolTip1.SetToolTip(this.Label18, resources.GetString("Label18.ToolTip"));
            //
            //Label19
            //
            this.Label19.AccessibleDescription = null;
            this.Label19.AccessibleName = null;
            resources.ApplyResources(this.Label19, "Label19");
            this.Label19.Font = null;
            this.Label19.Name = "Label19";
            this.ToolTip1.SetToolTip(this.Label19, resources.GetString("Label19.ToolTip"));
            //
            //Label20
            //
            this.Label20.AccessibleDescription = null;
            this.Label20.AccessibleName = null;
            resources.ApplyResources(this.Label20, "Label20");
            this.Label20.Font = null;
            this.Label20.Name = "Label20";
            this.ToolTip1.SetToolTip(this.Label20, resources.GetString("Label20.ToolTip"));
            //
            //Label21
            //
            this.Label21.AccessibleDescription = null;
            this.Label21.AccessibleName = null;
            resources.ApplyResources(this.Label21, "Label21");
            this.Label21.Font = null;
            this.Label21.Name = "Label21";
            this.ToolTip1.SetToolTip(this.Label21, resources.GetString("Label21.ToolTip"));
            //
            //Label22
            //
            this.Label22.AccessibleDescription = null;
            this.Label22.AccessibleName = null;
            resources.ApplyResources(this.Label22, "Label22");
            this.Label22.Font = null;
            this.Label22.Name = "Label22";
            this.ToolTip1.SetToolTip(this.Label22, resources.GetString("Label22.ToolTip"));
            //
            //Label23
            //
            this.Label23.AccessibleDescription = null;
            this.Label23.AccessibleName = null;
            resources.ApplyResources(this.Label23, "Label23");
            this.Label23.Font = null;
            this.Label23.Name = "Label23";
            this.ToolTip1.SetToolTip(this.Label23, resources.GetString("Label23.ToolTip"));
            //
            //GroupBox5
            //
            this.GroupBox5.AccessibleDescription = null;
            this.GroupBox5.AccessibleName = null;
            resources.ApplyResources(this.GroupBox5, "GroupBox5");
            this.GroupBox5.BackgroundImage = null;
            this.GroupBox5.Controls.Add(this.TextBox5);
            this.GroupBox5.Controls.Add(this.Label10);
            this.GroupBox5.Controls.Add(this.Label8);
            this.GroupBox5.Font = null;
            this.GroupBox5.Name = "GroupBox5";
            this.GroupBox5.TabStop = false;
            this.ToolTip1.SetToolTip(this.GroupBox5, resources.GetString("GroupBox5.ToolTip"));
            //
            //TextBox5
            //
            this.TextBox5.AccessibleDescription = null;
            this.TextBox5.AccessibleName = null;
            resources.ApplyResources(this.TextBox5, "TextBox5");
            this.TextBox5.BackgroundImage = null;
            this.TextBox5.Font = null;
            this.TextBox5.Name = "TextBox5";
            this.ToolTip1.SetToolTip(this.TextBox5, resources.GetString("TextBox5.ToolTip"));
            //
            //Label10
            //
            this.Label10.AccessibleDescription = null;
            this.Label10.AccessibleName = null;
            resources.ApplyResources(this.Label10, "Label10");
            this.Label10.Font = null;
            this.Label10.Name = "Label10";
            this.ToolTip1.SetToolTip(this.Label10, resources.GetString("Label10.ToolTip"));
            //
            //Label8
            //
            this.Label8.AccessibleDescription = null;
            this.Label8.AccessibleName = null;
            resources.ApplyResources(this.Label8, "Label8");
            this.Label8.Font = null;
            this.Label8.Name = "Label8";
            this.ToolTip1.SetToolTip(this.Label8, resources.GetString("Label8.ToolTip"));
            //
            //Button2
            //
            this.Button2.AccessibleDescription = null;
            this.Button2.AccessibleName = null;
            resources.ApplyResources(this.Button2, "Button2");
            this.Button2.BackgroundImage = null;
            this.Button2.FlatAppearance.BorderColor = System.Drawing.Color.White;
            this.Button2.FlatAppearance.BorderSize = 2;
            this.Button2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(255, 192, 192);
            this.Button2.Font = null;
            this.Button2.Name = "Button2";
            this.ToolTip1.SetToolTip(this.Button2, resources.GetString("Button2.ToolTip"));
            this.Button2.UseVisualStyleBackColor = true;
            //
            //Button1
            //
            this.Button1.AccessibleDescription = null;
            this.Button1.AccessibleName = null;
            resources.ApplyResources(this.Button1, "Button1");
            this.Button1.BackgroundImage = null;
            this.Button1.Font = null;
            this.Button1.Name = "Button1";
            this.ToolTip1.SetToolTip(this.Button1, resources.GetString("Button1.ToolTip"));
            this.Button1.UseVisualStyleBackColor = true;
            //
            //TitlePictureBox
            //
            this.TitlePictureBox.AccessibleDescription = null;
            this.TitlePictureBox.AccessibleName = null;
            resources.ApplyResources(this.TitlePictureBox, "TitlePictureBox");
            this.TitlePictureBox.BackColor = System.Drawing.Color.White;
            this.TitlePictureBox.BackgroundImage = null;
            this.TitlePictureBox.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.TitlePictureBox.Font = null;
            this.TitlePictureBox.ImageLocation = null;
            this.TitlePictureBox.Name = "TitlePictureBox";
            this.TitlePictureBox.TabStop = false;
            this.ToolTip1.SetToolTip(this.TitlePictureBox, resources.GetString("TitlePictureBox.ToolTip"));
            //
            //PictureBox5
            //
            this.PictureBox5.AccessibleDescription = null;
            this.PictureBox5.AccessibleName = null;
            resources.ApplyResources(this.PictureBox5, "PictureBox5");
            this.PictureBox5.BackgroundImage = null;
            this.PictureBox5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.PictureBox5.Font = null;
            this.PictureBox5.ImageLocation = null;
            this.PictureBox5.Name = "PictureBox5";
            this.PictureBox5.TabStop = false;
            this.ToolTip1.SetToolTip(this.PictureBox5, resources.GetString("PictureBox5.ToolTip"));
            //
            //GroupBox2
            //
            this.GroupBox2.AccessibleDescription = null;
            this.GroupBox2.AccessibleName = null;
            resources.ApplyResources(this.GroupBox2, "GroupBox2");
            this.GroupBox2.BackgroundImage = null;
            this.GroupBox2.Controls.Add(this.Label7);
            this.GroupBox2.Controls.Add(this.TextBox4);
            this.GroupBox2.Controls.Add(this.RadioButton4);
            this.GroupBox2.Controls.Add(this.RadioButton3);
            this.GroupBox2.Controls.Add(this.RadioButton2);
            this.GroupBox2.Controls.Add(this.RadioButton1);
            this.GroupBox2.Font = null;
            this.GroupBox2.Name = "GroupBox2";
            this.GroupBox2.TabStop = false;
            this.ToolTip1.SetToolTip(this.GroupBox2, resources.GetString("GroupBox2.ToolTip"));
            //
            //Label7
            //
            this.Label7.AccessibleDescription = null;
            this.Label7.AccessibleName = null;
            resources.ApplyResources(this.Label7, "Label7");
            this.Label7.Font = null;
            this.Label7.Name = "Label7";
            this.ToolTip1.SetToolTip(this.Label7, resources.GetString("Label7.ToolTip"));
            //
            //TextBox4
            //
            this.TextBox4.AccessibleDescription = null;
            this.TextBox4.AccessibleName = null;
            resources.ApplyResources(this.TextBox4, "TextBox4");
            this.TextBox4.BackgroundImage = null;
            this.TextBox4.Font = null;
            this.TextBox4.Name = "TextBox4";
            this.ToolTip1.SetToolTip(this.TextBox4, resources.GetString("TextBox4.ToolTip"));
            //
            //RadioButton4
            //
            this.RadioButton4.AccessibleDescription = null;
            this.RadioButton4.AccessibleName = null;
            resources.ApplyResources(this.RadioButton4, "RadioButton4");
            this.RadioButton4.BackgroundImage = null;
            this.RadioButton4.Font = null;
            this.RadioButton4.Name = "RadioButton4";
            this.ToolTip1.SetToolTip(this.RadioButton4, resources.GetString("RadioButton4.ToolTip"));
            this.RadioButton4.UseVisualStyleBackColor = true;
            //
            //RadioButton3
            //
            this.RadioButton3.AccessibleDescription = null;
            this.RadioButton3.AccessibleName = null;
            resources.ApplyResources(this.RadioButton3, "RadioButton3");
            this.RadioButton3.BackgroundImage = null;
            this.RadioButton3.Font = null;
            this.RadioButton3.Name = "RadioButton3";
            this.ToolTip1.SetToolTip(this.RadioButton3, resources.GetString("RadioButton3.ToolTip"));
            this.RadioButton3.UseVisualStyleBackColor = true;
            //
            //RadioButton2
            //
            this.RadioButton2.AccessibleDescription = null;
            this.RadioButton2.AccessibleName = null;
            resources.ApplyResources(this.RadioButton2, "RadioButton2");
            this.RadioButton2.BackgroundImage = null;
            this.RadioButton2.Font = null;
            this.RadioButton2.Name = "RadioButton2";
            this.ToolTip1.SetToolTip(this.RadioButton2, resources.GetString("RadioButton2.ToolTip"));
            this.RadioButton2.UseVisualStyleBackColor = true;
            //
            //RadioButton1
            //
            this.RadioButton1.AccessibleDescription = null;
            this.RadioButton1.AccessibleName = null;
            resources.ApplyResources(this.RadioButton1, "RadioButton1");
            this.RadioButton1.BackgroundImage = null;
            this.RadioButton1.Checked = true;
            this.RadioButton1.Font = null;
            this.RadioButton1.Name = "RadioButton1";
            this.RadioButton1.TabStop = true;
            this.ToolTip1.SetToolTip(this.RadioButton1, resources.GetString("RadioButton1.ToolTip"));
            this.RadioButton1.UseVisualStyleBackColor = true;
            //
            //TabControl1
            //
            this.TabControl1.AccessibleDescription = null;
            this.TabControl1.AccessibleName = null;
            resources.ApplyResources(this.TabControl1, "TabControl1");
            this.TabControl1.BackgroundImage = null;
            this.TabControl1.Controls.Add(this.TabPage1);
            this.TabControl1.Controls.Add(this.TabPage2);
            this.TabControl1.Controls.Add(this.TabPage3);
            this.TabControl1.Font = null;
            this.TabControl1.Name = "TabControl1";
            this.TabControl1.SelectedIndex = 0;
            this.ToolTip1.SetToolTip(this.TabControl1, resources.GetString("TabControl1.ToolTip"));
            //
            //TabPage1
            //
            this.TabPage1.AccessibleDescription = null;
            this.TabPage1.AccessibleName = null;
            resources.ApplyResources(this.TabPage1, "TabPage1");
            this.TabPage1.BackgroundImage = null;
            this.TabPage1.Controls.Add(this.Label37);
            this.TabPage1.Controls.Add(this.Label33);
            this.TabPage1.Controls.Add(this.GroupBox2);
            this.TabPage1.Controls.Add(this.PictureBox5);
            this.TabPage1.Controls.Add(this.GroupBox3);
            this.TabPage1.Controls.Add(this.GroupBox5);
            this.TabPage1.Controls.Add(this.GroupBox8);
            this.TabPage1.Font = null;
            this.TabPage1.Name = "TabPage1";
            this.ToolTip1.SetToolTip(this.TabPage1, resources.GetString("TabPage1.ToolTip"));
            this.TabPage1.UseVisualStyleBackColor = true;
            //
            //Label37
            //
            this.Label37.AccessibleDescription = null;
            this.Label37.AccessibleName = null;
            resources.ApplyResources(this.Label37, "Label37");
            this.Label37.Font = null;
            this.Label37.ForeColor = System.Drawing.Color.Red;
            this.Label37.Name = "Label37";
            this.ToolTip1.SetToolTip(this.Label37, resources.GetString("Label37.ToolTip"));
            //
            //Label33
            //
            this.Label33.AccessibleDescription = null;
            this.Label33.AccessibleName = null;
            resources.ApplyResources(this.Label33, "Label33");
            this.Label33.ForeColor = System.Drawing.Color.FromArgb(0, 192, 0);
            this.Label33.Name = "Label33";
            this.ToolTip1.SetToolTip(this.Label33, resources.GetString("Label33.ToolTip"));
            //
            //GroupBox8
            //
            this.GroupBox8.AccessibleDescription = null;
            this.GroupBox8.AccessibleName = null;
            resources.ApplyResources(this.GroupBox8, "GroupBox8");
            this.GroupBox8.BackgroundImage = null;
            this.GroupBox8.Controls.Add(this.CheckBox4);
            this.GroupBox8.Controls.Add(this.CheckBox3);
            this.GroupBox8.Controls.Add(this.CheckBox2);
            this.GroupBox8.Controls.Add(this.CheckBox1);
            this.GroupBox8.Font = null;
            this.GroupBox8.Name = "GroupBox8";
            this.GroupBox8.TabStop = false;
            this.ToolTip1.SetToolTip(this.GroupBox8, resources.GetString("GroupBox8.ToolTip"));
            //
            //CheckBox4
            //
            this.CheckBox4.AccessibleDescription = null;
            this.CheckBox4.AccessibleName = null;
            resources.ApplyResources(this.CheckBox4, "CheckBox4");
            this.CheckBox4.BackgroundImage = null;
            this.CheckBox4.Font = null;
            this.CheckBox4.Name = "CheckBox4";
            this.ToolTip1.SetToolTip(this.CheckBox4, resources.GetString("CheckBox4.ToolTip"));
            this.CheckBox4.UseVisualStyleBackColor = true;
            //
            //CheckBox3
            //
            this.CheckBox3.AccessibleDescription = null;
            this.CheckBox3.AccessibleName = null;
            resources.ApplyResources(this.CheckBox3, "CheckBox3");
            this.CheckBox3.BackgroundImage = null;
            this.CheckBox3.Font = null;
            this.CheckBox3.Name = "CheckBox3";
            this.ToolTip1.SetToolTip(this.CheckBox3, resources.GetString("CheckBox3.ToolTip"));
            this.CheckBox3.UseVisualStyleBackColor = true;
            //
            //CheckBox2
            //
            this.CheckBox2.AccessibleDescription = null;
            this.CheckBox2.AccessibleName = null;
            resources.ApplyResources(this.CheckBox2, "CheckBox2");
            this.CheckBox2.BackgroundImage = null;
            this.CheckBox2.Font = null;
            this.CheckBox2.Name = "CheckBox2";
            this.ToolTip1.SetToolTip(this.CheckBox2, resources.GetString("CheckBox2.ToolTip"));
            this.CheckBox2.UseVisualStyleBackColor = true;
            //
            //CheckBox1
            //
            this.CheckBox1.AccessibleDescription = null;
            this.CheckBox1.AccessibleName = null;
            resources.ApplyResources(this.CheckBox1, "CheckBox1");
            this.CheckBox1.BackgroundImage = null;
            this.CheckBox1.Font = null;
            this.CheckBox1.Name = "CheckBox1";
            this.ToolTip1.SetToolTip(this.CheckBox1, resources.GetString("CheckBox1.ToolTip"));
            this.CheckBox1.UseVisualStyleBackColor = true;
            //
            //TabPage2
            //
            this.TabPage2.AccessibleDescription = null;
            this.TabPage2.AccessibleName = null;
            resources.ApplyResources(this.TabPage2, "TabPage2");
            this.TabPage2.BackgroundImage = null;
            this.TabPage2.Controls.Add(this.GroupBox6);
            this.TabPage2.Controls.Add(this.Label16);
            this.TabPage2.Controls.Add(this.Label25);
            this.TabPage2.Controls.Add(this.GroupBox12);
            this.TabPage2.Controls.Add(this.GroupBox14);
            this.TabPage2.Font = null;
            this.TabPage2.Name = "TabPage2";
            this.ToolTip1.SetToolTip(this.TabPage2, resources.GetString("TabPage2.ToolTip"));
            this.TabPage2.UseVisualStyleBackColor = true;
            //
            //GroupBox6
            //
            this.GroupBox6.AccessibleDescription = null;
            this.GroupBox6.AccessibleName = null;
            resources.ApplyResources(this.GroupBox6, "GroupBox6");
            this.GroupBox6.BackgroundImage = null;
            this.GroupBox6.Controls.Add(this.combPrintName);
            this.GroupBox6.Controls.Add(this.Label5);
            this.GroupBox6.Controls.Add(咬口尺寸Label);
            this.GroupBox6.Controls.Add(this.Label6);
            this.GroupBox6.Controls.Add(this.Label9);
            this.GroupBox6.Controls.Add(this.TexPrintMinHd);
            this.GroupBox6.Controls.Add(this.TexPrintMinWd);
            this.GroupBox6.Controls.Add(this.labPrintUnit);
            this.GroupBox6.Controls.Add(this.TexPrintMaxHd);
            this.GroupBox6.Controls.Add(this.TexPrintMaxWd);
            this.GroupBox6.Controls.Add(this.Label13);
            this.GroupBox6.Controls.Add(this.Label14);
            this.GroupBox6.Controls.Add(this.Label15);
            this.GroupBox6.Controls.Add(this.txtGrip_Size);
            this.GroupBox6.Font = null;
            this.GroupBox6.Name = "GroupBox6";
            this.GroupBox6.TabStop = false;
            this.ToolTip1.SetToolTip(this.GroupBox6, resources.GetString("GroupBox6.ToolTip"));
            //
            //combPrintName
            //
            this.combPrintName.AccessibleDescription = null;
            this.combPrintName.AccessibleName = null;
            resources.ApplyResources(this.combPrintName, "combPrintName");
            this.combPrintName.BackgroundImage = null;
            this.combPrintName.DataSource = this.印刷機BindingSource;
            this.combPrintName.DisplayMember = "機器名稱";
            this.combPrintName.Font = null;
            this.combPrintName.FormattingEnabled = true;
            this.combPrintName.Name = "combPrintName";
            this.ToolTip1.SetToolTip(this.combPrintName, resources.GetString("combPrintName.ToolTip"));
            this.combPrintName.ValueMember = "機器名稱";
            //
            //印刷機BindingSource
            //
            this.印刷機BindingSource.DataMember = "印刷機";
            this.印刷機BindingSource.DataSource = this.DrawMakerDataSet;
            //
            //DrawMakerDataSet
            //
            this.DrawMakerDataSet.DataSetName = "DrawMakerDataSet";
            this.DrawMakerDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            //
            //Label5
            //
            this.Label5.AccessibleDescription = null;
            this.Label5.AccessibleName = null;
            resources.ApplyResources(this.Label5, "Label5");
            this.Label5.DataBindings.Add(new System.Windows.Forms.Binding("Text", this.印刷機BindingSource, "單位", true));
            this.Label5.Name = "Label5";
            this.ToolTip1.SetToolTip(this.Label5, resources.GetString("Label5.ToolTip"));
            //
            //Label6
            //
            this.Label6.AccessibleDescription = null;
            this.Label6.AccessibleName = null;
            resources.ApplyResources(this.Label6, "Label6");
            this.Label6.Name = "Label6";
            this.ToolTip1.SetToolTip(this.Label6, resources.GetString("Label6.ToolTip"));
            //
            //Label9
            //
            this.Label9.AccessibleDescription = null;
            this.Label9.AccessibleName = null;
            resources.ApplyResources(this.Label9, "Label9");
            this.Label9.Name = "Label9";
            this.ToolTip1.SetToolTip(this.Label9, resources.GetString("Label9.ToolTip"));
            //
            //TexPrintMinHd
            //
            this.TexPrintMinHd.AccessibleDescription = null;
            this.TexPrintMinHd.AccessibleName = null;
            resources.ApplyResources(this.TexPrintMinHd, "TexPrintMinHd");
            this.TexPrintMinHd.BackgroundImage = null;
            this.TexPrintMinHd.DataBindings.Add(new System.Windows.Forms.Binding("Text", this.印刷機BindingSource, "最小長", true));
            this.TexPrintMinHd.Name = "TexPrintMinHd";
            this.TexPrintMinHd.ReadOnly = true;
            this.ToolTip1.SetToolTip(this.TexPrintMinHd, resources.GetString("TexPrintMinHd.ToolTip"));
            //
            //TexPrintMinWd
            //
            this.TexPrintMinWd.AccessibleDescription = null;
            this.TexPrintMinWd.AccessibleName = null;
            resources.ApplyResources(this.TexPrintMinWd, "TexPrintMinWd");
            this.TexPrintMinWd.BackgroundImage = null;
            this.TexPrintMinWd.DataBindings.Add(new System.Windows.Forms.Binding("Text", this.印刷機BindingSource, "最小寬", true));
            this.TexPrintMinWd.Name = "TexPrintMinWd";
            this.TexPrintMinWd.ReadOnly = true;
            this.ToolTip1.SetToolTip(this.TexPrintMinWd, resources.GetString("TexPrintMinWd.ToolTip"));
            //
            //labPrintUnit
            //
            this.labPrintUnit.AccessibleDescription = null;
            this.labPrintUnit.AccessibleName = null;
            resources.ApplyResources(this.labPrintUnit, "labPrintUnit");
            this.labPrintUnit.DataBindings.Add(new System.Windows.Forms.Binding("Text", this.印刷機BindingSource, "單位", true));
            this.labPrintUnit.Name = "labPrintUnit";
            this.ToolTip1.SetToolTip(this.labPrintUnit, resources.GetString("labPrintUnit.ToolTip"));
            //
            //TexPrintMaxHd
            //
            this.TexPrintMaxHd.AccessibleDescription = null;
            this.TexPrintMaxHd.AccessibleName = null;
            resources.ApplyResources(this.TexPrintMaxHd, "TexPrintMaxHd");
            this.TexPrintMaxHd.BackgroundImage = null;
            this.TexPrintMaxHd.DataBindings.Add(new System.Windows.Forms.Binding("Text", this.印刷機BindingSource, "最大長", true));
            this.TexPrintMaxHd.Name = "TexPrintMaxHd";
            this.TexPrintMaxHd.ReadOnly = true;
            this.ToolTip1.SetToolTip(this.TexPrintMaxHd, resources.GetString("TexPrintMaxHd.ToolTip"));
            //
            //TexPrintMaxWd
            //
            this.TexPrintMaxWd.AccessibleDescription = null;
            this.TexPrintMaxWd.AccessibleName = null;
            resources.ApplyResources(this.TexPrintMaxWd, "TexPrintMaxWd");
            this.TexPrintMaxWd.BackgroundImage = null;
            this.TexPrintMaxWd.DataBindings.Add(new System.Windows.Forms.Binding("Text", this.印刷機BindingSource, "最大寬", true));
            this.TexPrintMaxWd.Name = "TexPrintMaxWd";
            this.TexPrintMaxWd.ReadOnly = true;
            this.ToolTip1.SetToolTip(this.TexPrintMaxWd, resources.GetString("TexPrintMaxWd.ToolTip"));
            //
            //Label13
            //
            this.Label13.AccessibleDescription = null;
            this.Label13.AccessibleName = null;
            resources.ApplyResources(this.Label13, "Label13");
            this.Label13.Name = "Label13";
            this.ToolTip1.SetToolTip(this.Label13, resources.GetString("Label13.ToolTip"));
            //
            //Label14
            //
            this.Label14.AccessibleDescription = null;
            this.Label14.AccessibleName = null;
            resources.ApplyResources(this.Label14, "Label14");
            this.Label14.Name = "Label14";
            this.ToolTip1.SetToolTip(this.Label14, resources.GetString("Label14.ToolTip"));
            //
            //Label15
            //
            this.Label15.AccessibleDescription = null;
            this.Label15.AccessibleName = null;
            resources.ApplyResources(this.Label15, "Label15");
            this.Label15.Name = "Label15";
            this.ToolTip1.SetToolTip(this.Label15, resources.GetString("Label15.ToolTip"));
            //
            //txtGrip_Size
            //
            this.txtGrip_Size.AccessibleDescription = null;
            this.txtGrip_Size.AccessibleName = null;
            resources.ApplyResources(this.txtGrip_Size, "txtGrip_Size");
            this.txtGrip_Size.BackgroundImage = null;
            this.txtGrip_Size.DataBindings.Add(new System.Windows.Forms.Binding("Text", this.印刷機BindingSource, "咬口尺寸", true));
            this.txtGrip_Size.Name = "txtGrip_Size";
            this.txtGrip_Size.ReadOnly = true;
            this.ToolTip1.SetToolTip(this.txtGrip_Size, resources.GetString("txtGrip_Size.ToolTip"));
            //
            //Label16
            //
            this.Label16.AccessibleDescription = null;
            this.Label16.AccessibleName = null;
            resources.ApplyResources(this.Label16, "Label16");
            this.Label16.Font = null;
            this.Label16.ForeColor = System.Drawing.Color.Red;
            this.Label16.Name = "Label16";
            this.ToolTip1.SetToolTip(this.Label16, resources.GetString("Label16.ToolTip"));
            //
            //Label25
            //
            this.Label25.AccessibleDescription = null;
            this.Label25.AccessibleName = null;
            resources.ApplyResources(this.Label25, "Label25");
            this.Label25.ForeColor = System.Drawing.Color.FromArgb(0, 192, 0);
            this.Label25.Name = "Label25";
            this.ToolTip1.SetToolTip(this.Label25, resources.GetString("Label25.ToolTip"));
            //
            //GroupBox12
            //
            this.GroupBox12.AccessibleDescription = null;
            this.GroupBox12.AccessibleName = null;
            resources.ApplyResources(this.GroupBox12, "GroupBox12");
            this.GroupBox12.BackgroundImage = null;
            this.GroupBox12.Controls.Add(this.CheckBox8);
            this.GroupBox12.Controls.Add(this.CheckBox7);
            this.GroupBox12.Controls.Add(this.CheckBox6);
            this.GroupBox12.Font = null;
            this.GroupBox12.Name = "GroupBox12";
            this.GroupBox12.TabStop = false;
            this.ToolTip1.SetToolTip(this.GroupBox12, resources.GetString("GroupBox12.ToolTip"));
            //
            //CheckBox8
            //
            this.CheckBox8.AccessibleDescription = null;
            this.CheckBox8.AccessibleName = null;
            resources.ApplyResources(this.CheckBox8, "CheckBox8");
            this.CheckBox8.BackgroundImage = null;
            this.CheckBox8.Font = null;
            this.CheckBox8.Name = "CheckBox8";
            this.ToolTip1.SetToolTip(this.CheckBox8, resources.GetString("CheckBox8.ToolTip"));
            this.CheckBox8.UseVisualStyleBackColor = true;
            //
            //CheckBox7
            //
            this.CheckBox7.AccessibleDescription = null;
            this.CheckBox7.AccessibleName = null;
            resources.ApplyResources(this.CheckBox7, "CheckBox7");
            this.CheckBox7.BackgroundImage = null;
            this.CheckBox7.Checked = true;
            this.CheckBox7.CheckState = System.Windows.Forms.CheckState.Checked;
            this.CheckBox7.Font = null;
            this.CheckBox7.Name = "CheckBox7";
            this.ToolTip1.SetToolTip(this.CheckBox7, resources.GetString("CheckBox7.ToolTip"));
            this.CheckBox7.UseVisualStyleBackColor = true;
            //
            //CheckBox6
            //
            this.CheckBox6.AccessibleDescription = null;
            this.CheckBox6.AccessibleName = null;
            resources.ApplyResources(this.CheckBox6, "CheckBox6");
            this.CheckBox6.BackgroundImage = null;
            this.CheckBox6.Font = null;
            this.CheckBox6.Name = "CheckBox6";
            this.ToolTip1.SetToolTip(this.CheckBox6, resources.GetString("CheckBox6.ToolTip"));
            this.CheckBox6.UseVisualStyleBackColor = true;
            //
            //GroupBox14
            //
            this.GroupBox14.AccessibleDescription = null;
            this.GroupBox14.AccessibleName = null;
            resources.ApplyResources(this.GroupBox14, "GroupBox14");
            this.GroupBox14.BackgroundImage = null;
            this.GroupBox14.Controls.Add(this.txtGap_W);
            this.GroupBox14.Controls.Add(this.Label27);
            this.GroupBox14.Controls.Add(this.Label28);
            this.GroupBox14.Controls.Add(this.Label17);
            this.GroupBox14.Controls.Add(this.Label30);
            this.GroupBox14.Controls.Add(this.txtPaper_Gap);
            this.GroupBox14.Controls.Add(this.Label24);
            this.GroupBox14.Controls.Add(this.txtGap_H);
            this.GroupBox14.Controls.Add(this.Label31);
            this.GroupBox14.Font = null;
            this.GroupBox14.Name = "GroupBox14";
            this.GroupBox14.TabStop = false;
            this.ToolTip1.SetToolTip(this.GroupBox14, resources.GetString("GroupBox14.ToolTip"));
            //
            //txtGap_W
            //
            this.txtGap_W.AccessibleDescription = null;
            this.txtGap_W.AccessibleName = null;
            resources.ApplyResources(this.txtGap_W, "txtGap_W");
            this.txtGap_W.BackgroundImage = null;
            this.txtGap_W.Name = "txtGap_W";
            this.ToolTip1.SetToolTip(this.txtGap_W, resources.GetString("txtGap_W.ToolTip"));
            //
            //Label27
            //
            this.Label27.AccessibleDescription = null;
            this.Label27.AccessibleName = null;
            resources.ApplyResources(this.Label27, "Label27");
            this.Label27.Name = "Label27";
            this.ToolTip1.SetToolTip(this.Label27, resources.GetString("Label27.ToolTip"));
            //
            //Label28
            //
            this.Label28.AccessibleDescription = null;
            this.Label28.AccessibleName = null;
            resources.ApplyResources(this.Label28, "Label28");
            this.Label28.Font = null;
            this.Label28.Name = "Label28";
            this.ToolTip1.SetToolTip(this.Label28, resources.GetString("Label28.ToolTip"));
            //
            //Label17
            //
            this.Label17.AccessibleDescription = null;
            this.Label17.AccessibleName = null;
            resources.ApplyResources(this.Label17, "Label17");
            this.Label17.Name = "Label17";
            this.ToolTip1.SetToolTip(this.Label17, resources.GetString("Label17.ToolTip"));
            //
            //Label30
            //
            this.Label30.AccessibleDescription = null;
            this.Label30.AccessibleName = null;
            resources.ApplyResources(this.Label30, "Label30");
            this.Label30.Name = "Label30";
            this.ToolTip1.SetToolTip(this.Label30, resources.GetString("Label30.ToolTip"));
            //
            //txtPaper_Gap
            //
            this.txtPaper_Gap.AccessibleDescription = null;
            this.txtPaper_Gap.AccessibleName = null;
            resources.ApplyResources(this.txtPaper_Gap, "txtPaper_Gap");
            this.txtPaper_Gap.BackgroundImage = null;
            this.txtPaper_Gap.Name = "txtPaper_Gap";
            this.ToolTip1.SetToolTip(this.txtPaper_Gap, resources.GetString("txtPaper_Gap.ToolTip"));
            //
            //Label24
            //
            this.Label24.AccessibleDescription = null;
            this.Label24.AccessibleName = null;
            resources.ApplyResources(this.Label24, "Label24");
            this.Label24.Font = null;
            this.Label24.Name = "Label24";
            this.ToolTip1.SetToolTip(this.Label24, resources.GetString("Label24.ToolTip"));
            //
            //txtGap_H
            //
            this.txtGap_H.AccessibleDescription = null;
            this.txtGap_H.AccessibleName = null;
            resources.ApplyResources(this.txtGap_H, "txtGap_H");
            this.txtGap_H.BackgroundImage = null;
            this.txtGap_H.Name = "txtGap_H";
            this.ToolTip1.SetToolTip(this.txtGap_H, resources.GetString("txtGap_H.ToolTip"));
            //
            //Label31
            //
            this.Label31.AccessibleDescription = null;
            this.Label31.AccessibleName = null;
            resources.ApplyResources(this.Label31, "Label31");
            this.Label31.Font = null;
            this.Label31.Name = "Label31";
            this.ToolTip1.SetToolTip(this.Label31, resources.GetString("Label31.ToolTip"));
            //
            //TabPage3
            //
            this.TabPage3.AccessibleDescription = null;
            this.TabPage3.AccessibleName = null;
            resources.ApplyResources(this.TabPage3, "TabPage3");
            this.TabPage3.BackgroundImage = null;
            this.TabPage3.Controls.Add(this.Label4);
            this.TabPage3.Controls.Add(this.GroupBox9);
            this.TabPage3.Controls.Add(this.Label39);
            this.TabPage3.Controls.Add(this.ListBox1);
            this.TabPage3.Controls.Add(this.Label36);
            this.TabPage3.Controls.Add(this.Button3);
            this.TabPage3.Controls.Add(this.GroupBox11);
            this.TabPage3.Font = null;
            this.TabPage3.Name = "TabPage3";
            this.ToolTip1.SetToolTip(this.TabPage3, resources.GetString("TabPage3.ToolTip"));
            this.TabPage3.UseVisualStyleBackColor = true;
            //
            //Label4
            //
            this.Label4.AccessibleDescription = null;
            this.Label4.AccessibleName = null;
            resources.ApplyResources(this.Label4, "Label4");
            this.Label4.ForeColor = System.Drawing.Color.FromArgb(0, 192, 0);
            this.Label4.Name = "Label4";
            this.ToolTip1.SetToolTip(this.Label4, resources.GetString("Label4.ToolTip"));
            //
            //GroupBox9
            //
            this.GroupBox9.AccessibleDescription = null;
            this.GroupBox9.AccessibleName = null;
            resources.ApplyResources(this.GroupBox9, "GroupBox9");
            this.GroupBox9.BackgroundImage = null;
            this.GroupBox9.Controls.Add(this.LabSuggestionMessage);
            this.GroupBox9.Font = null;
            this.GroupBox9.Name = "GroupBox9";
            this.GroupBox9.TabStop = false;
            this.ToolTip1.SetToolTip(this.GroupBox9, resources.GetString("GroupBox9.ToolTip"));
            //
            //LabSuggestionMessage
            //
            this.LabSuggestionMessage.AccessibleDescription = null;
            this.LabSuggestionMessage.AccessibleName = null;
            resources.ApplyResources(this.LabSuggestionMessage, "LabSuggestionMessage");
            this.LabSuggestionMessage.ForeColor = System.Drawing.Color.Red;
            this.LabSuggestionMessage.Name = "LabSuggestionMessage";
            this.ToolTip1.SetToolTip(this.LabSuggestionMessage, resources.GetString("LabSuggestionMessage.ToolTip"));
            //
            //Label39
            //
            this.Label39.AccessibleDescription = null;
            this.Label39.AccessibleName = null;
            resources.ApplyResources(this.Label39, "Label39");
            this.Label39.Font = null;
            this.Label39.ForeColor = System.Drawing.Color.Red;
            this.Label39.Name = "Label39";
            this.ToolTip1.SetToolTip(this.Label39, resources.GetString("Label39.ToolTip"));
            //
            //ListBox1
            //
            this.ListBox1.AccessibleDescription = null;
            this.ListBox1.AccessibleName = null;
            resources.ApplyResources(this.ListBox1, "ListBox1");
            this.ListBox1.BackgroundImage = null;
            this.ListBox1.FormattingEnabled = true;
            this.ListBox1.Name = "ListBox1";
            this.ToolTip1.SetToolTip(this.ListBox1, resources.GetString("ListBox1.ToolTip"));
            //
            //Label36
            //
            this.Label36.AccessibleDescription = null;
            this.Label36.AccessibleName = null;
            resources.ApplyResources(this.Label36, "Label36");
            this.Label36.Name = "Label36";
            this.ToolTip1.SetToolTip(this.Label36, resources.GetString("Label36.ToolTip"));
            //
            //Button3
            //
            this.Button3.AccessibleDescription = null;
            this.Button3.AccessibleName = null;
            resources.ApplyResources(this.Button3, "Button3");
            this.Button3.BackgroundImage = null;
            this.Button3.Font = null;
            this.Button3.Name = "Button3";
            this.ToolTip1.SetToolTip(this.Button3, resources.GetString("Button3.ToolTip"));
            this.Button3.UseVisualStyleBackColor = true;
            //
            //GroupBox11
            //
            this.GroupBox11.AccessibleDescription = null;
            this.GroupBox11.AccessibleName = null;
            resources.ApplyResources(this.GroupBox11, "GroupBox11");
            this.GroupBox11.BackgroundImage = null;
            this.GroupBox11.Controls.Add(this.txtAppraiseNumber);
            this.GroupBox11.Controls.Add(this.Label26);
            this.GroupBox11.Font = null;
            this.GroupBox11.Name = "GroupBox11";
            this.GroupBox11.TabStop = false;
            this.ToolTip1.SetToolTip(this.GroupBox11, resources.GetString("GroupBox11.ToolTip"));
            //
            //txtAppraiseNumber
            //
            this.txtAppraiseNumber.AccessibleDescription = null;
            this.txtAppraiseNumber.AccessibleName = null;
            this.txtAppraiseNumber.AccessibleRole = System.Windows.Forms.AccessibleRole.None;
            resources.ApplyResources(this.txtAppraiseNumber, "txtAppraiseNumber");
            this.txtAppraiseNumber.BackgroundImage = null;
            this.txtAppraiseNumber.Name = "txtAppraiseNumber";
            this.ToolTip1.SetToolTip(this.txtAppraiseNumber, resources.GetString("txtAppraiseNumber.ToolTip"));
            //
            //Label26
            //
            this.Label26.AccessibleDescription = null;
            this.Label26.AccessibleName = null;
            resources.ApplyResources(this.Label26, "Label26");
            this.Label26.Name = "Label26";
            this.ToolTip1.SetToolTip(this.Label26, resources.GetString("Label26.ToolTip"));
            //
            //GroupBox1
            //
            this.GroupBox1.AccessibleDescription = null;
            this.GroupBox1.AccessibleName = null;
            resources.ApplyResources(this.GroupBox1, "GroupBox1");
            this.GroupBox1.BackgroundImage = null;
            this.GroupBox1.Controls.Add(this.Label1);
            this.GroupBox1.Controls.Add(this.Label2);
            this.GroupBox1.Controls.Add(this.Label3);
            this.GroupBox1.Controls.Add(this.labLin);
            this.GroupBox1.Controls.Add(this.labPaper);
            this.GroupBox1.Font = null;
            this.GroupBox1.Name = "GroupBox1";
            this.GroupBox1.TabStop = false;
            this.ToolTip1.SetToolTip(this.GroupBox1, resources.GetString("GroupBox1.ToolTip"));
            //
            //Label1
            //
            this.Label1.AccessibleDescription = null;
            this.Label1.AccessibleName = null;
            resources.ApplyResources(this.Label1, "Label1");
            this.Label1.Name = "Label1";
            this.ToolTip1.SetToolTip(this.Label1, resources.GetString("Label1.ToolTip"));
            //
            //Label2
            //
            this.Label2.AccessibleDescription = null;
            this.Label2.AccessibleName = null;
            resources.ApplyResources(this.Label2, "Label2");
            this.Label2.Name = "Label2";
            this.ToolTip1.SetToolTip(this.Label2, resources.GetString("Label2.ToolTip"));
            //
            //Label3
            //
            this.Label3.AccessibleDescription = null;
            this.Label3.AccessibleName = null;
            resources.ApplyResources(this.Label3, "Label3");
            this.Label3.Name = "Label3";
            this.ToolTip1.SetToolTip(this.Label3, resources.GetString("Label3.ToolTip"));
            //
            //labLin
            //
            this.labLin.AccessibleDescription = null;
            this.labLin.AccessibleName = null;
            resources.ApplyResources(this.labLin, "labLin");
            this.labLin.Name = "labLin";
            this.ToolTip1.SetToolTip(this.labLin, resources.GetString("labLin.ToolTip"));
            //
            //labPaper
            //
            this.labPaper.AccessibleDescription = null;
            this.labPaper.AccessibleName = null;
            resources.ApplyResources(this.labPaper, "labPaper");
            this.labPaper.Name = "labPaper";
            this.ToolTip1.SetToolTip(this.labPaper, resources.GetString("labPaper.ToolTip"));
            //
            //GroupBox4
            //
            this.GroupBox4.AccessibleDescription = null;
            this.GroupBox4.AccessibleName = null;
            resources.ApplyResources(this.GroupBox4, "GroupBox4");
            this.GroupBox4.BackgroundImage = null;
            this.GroupBox4.Controls.Add(this.comPaperUnit);
            this.GroupBox4.Controls.Add(this.LabPaperHd);
            this.GroupBox4.Controls.Add(this.LabPaperWd);
            this.GroupBox4.Controls.Add(this.Label11);
            this.GroupBox4.Controls.Add(this.Label12);
            this.GroupBox4.Font = null;
            this.GroupBox4.Name = "GroupBox4";
            this.GroupBox4.TabStop = false;
            this.ToolTip1.SetToolTip(this.GroupBox4, resources.GetString("GroupBox4.ToolTip"));
            //
            //comPaperUnit
            //
            this.comPaperUnit.AccessibleDescription = null;
            this.comPaperUnit.AccessibleName = null;
            resources.ApplyResources(this.comPaperUnit, "comPaperUnit");
            this.comPaperUnit.BackgroundImage = null;
            this.comPaperUnit.FormattingEnabled = true;
            this.comPaperUnit.Items.AddRange(new object[] {
    resources.GetString("comPaperUnit.Items"),
    resources.GetString("comPaperUnit.Items1"),
    resources.GetString("comPaperUnit.Items2")});
            this.comPaperUnit.Name = "comPaperUnit";
            this.ToolTip1.SetToolTip(this.comPaperUnit, resources.GetString("comPaperUnit.ToolTip"));
            //
            //LabPaperHd
            //
            this.LabPaperHd.AccessibleDescription = null;
            this.LabPaperHd.AccessibleName = null;
            resources.ApplyResources(this.LabPaperHd, "LabPaperHd");
            this.LabPaperHd.Name = "LabPaperHd";
            this.ToolTip1.SetToolTip(this.LabPaperHd, resources.GetString("LabPaperHd.ToolTip"));
            //
            //LabPaperWd
            //
            this.LabPaperWd.AccessibleDescription = null;
            this.LabPaperWd.AccessibleName = null;
            resources.ApplyResources(this.LabPaperWd, "LabPaperWd");
            this.LabPaperWd.Name = "LabPaperWd";
            this.ToolTip1.SetToolTip(this.LabPaperWd, resources.GetString("LabPaperWd.ToolTip"));
            //
            //Label11
            //
            this.Label11.AccessibleDescription = null;
            this.Label11.AccessibleName = null;
            resources.ApplyResources(this.Label11, "Label11");
            this.Label11.Name = "Label11";
            this.ToolTip1.SetToolTip(this.Label11, resources.GetString("Label11.ToolTip"));
            //
            //Label12
            //
            this.Label12.AccessibleDescription = null;
            this.Label12.AccessibleName = null;
            resources.ApplyResources(this.Label12, "Label12");
            this.Label12.Name = "Label12";
            this.ToolTip1.SetToolTip(this.Label12, resources.GetString("Label12.ToolTip"));
            //
            //印刷機TableAdapter
            //
            this.印刷機TableAdapter.ClearBeforeFill = true;
            //
            //GroupBox7
            //
            this.GroupBox7.AccessibleDescription = null;
            this.GroupBox7.AccessibleName = null;
            resources.ApplyResources(this.GroupBox7, "GroupBox7");
            this.GroupBox7.BackgroundImage = null;
            this.GroupBox7.Controls.Add(this.labModel_H);
            this.GroupBox7.Controls.Add(this.labModel_W);
            this.GroupBox7.Controls.Add(this.Label29);
            this.GroupBox7.Controls.Add(this.Label32);
            this.GroupBox7.Font = null;
            this.GroupBox7.Name = "GroupBox7";
            this.GroupBox7.TabStop = false;
            this.ToolTip1.SetToolTip(this.GroupBox7, resources.GetString("GroupBox7.ToolTip"));
            //
            //labModel_H
            //
            this.labModel_H.AccessibleDescription = null;
            this.labModel_H.AccessibleName = null;
            resources.ApplyResources(this.labModel_H, "labModel_H");
            this.labModel_H.CausesValidation = false;
            this.labModel_H.Name = "labModel_H";
            this.ToolTip1.SetToolTip(this.labModel_H, resources.GetString("labModel_H.ToolTip"));
            //
            //labModel_W
            //
            this.labModel_W.AccessibleDescription = null;
            this.labModel_W.AccessibleName = null;
            resources.ApplyResources(this.labModel_W, "labModel_W");
            this.labModel_W.Name = "labModel_W";
            this.ToolTip1.SetToolTip(this.labModel_W, resources.GetString("labModel_W.ToolTip"));
            //
            //Label29
            //
            this.Label29.AccessibleDescription = null;
            this.Label29.AccessibleName = null;
            resources.ApplyResources(this.Label29, "Label29");
            this.Label29.Name = "Label29";
            this.ToolTip1.SetToolTip(this.Label29, resources.GetString("Label29.ToolTip"));
            //
            //Label32
            //
            this.Label32.AccessibleDescription = null;
            this.Label32.AccessibleName = null;
            resources.ApplyResources(this.Label32, "Label32");
            this.Label32.Name = "Label32";
            this.ToolTip1.SetToolTip(this.Label32, resources.GetString("Label32.ToolTip"));
            //
            //印工BindingSource
            //
            this.印工BindingSource.DataMember = "印工";
            this.印工BindingSource.DataSource = this.DrawMakerDataSet;
            //
            //印工TableAdapter
            //
            this.印工TableAdapter.ClearBeforeFill = true;
            //
            //G001左右支架型一frm
            //
            this.AccessibleDescription = null;
            this.AccessibleName = null;
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.FromArgb(239, 239, 239);
            this.BackgroundImage = null;
            this.Controls.Add(this.GroupBox7);
            this.Controls.Add(this.GroupBox1);
            this.Controls.Add(this.GroupBox4);
            this.Controls.Add(this.TabControl1);
            this.Controls.Add(this.TitlePictureBox);
            this.Controls.Add(this.Button2);
            this.Controls.Add(this.Button1);
            this.Font = null;
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D;
            this.Icon = null;
            this.MaximizeBox = false;
            this.Name = "G001左右支架型一frm";
            this.ToolTip1.SetToolTip(this, resources.GetString("$this.ToolTip"));
            this.GroupBox3.ResumeLayout(false);
            this.GroupBox3.PerformLayout();
            this.GroupBox5.ResumeLayout(false);
            this.GroupBox5.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.TitlePictureBox)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.PictureBox5)).EndInit();
            this.GroupBox2.ResumeLayout(false);
            this.GroupBox2.PerformLayout();
            this.TabControl1.ResumeLayout(false);
            this.TabPage1.ResumeLayout(false);
            this.TabPage1.PerformLayout();
            this.GroupBox8.ResumeLayout(false);
            this.GroupBox8.PerformLayout();
            this.TabPage2.ResumeLayout(false);
            this.TabPage2.PerformLayout();
            this.GroupBox6.ResumeLayout(false);
            this.GroupBox6.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.印刷機BindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.DrawMakerDataSet)).EndInit();
            this.GroupBox12.ResumeLayout(false);
            this.GroupBox12.PerformLayout();
            this.GroupBox14.ResumeLayout(false);
            this.GroupBox14.PerformLayout();
            this.TabPage3.ResumeLayout(false);
            this.TabPage3.PerformLayout();
            this.GroupBox9.ResumeLayout(false);
            this.GroupBox9.PerformLayout();
            this.GroupBox11.ResumeLayout(false);
            this.GroupBox11.PerformLayout();
            this.GroupBox1.ResumeLayout(false);
            this.GroupBox1.PerformLayout();
            this.GroupBox4.ResumeLayout(false);
            this.GroupBox4.PerformLayout();
            this.GroupBox7.ResumeLayout(false);
            this.GroupBox7.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.印工BindingSource)).EndInit();
            this.ResumeLayout(false);

        }
    }
}
#pragma warning restore 436
