/*
 * Drives a two-axis stage dialog. At Load it asks through CtlClass which axes exist, hides the
 * group box of an absent axis, reads the current speeds into the speed boxes, and fills in the
 * move amounts and positions. Each motion handler follows one pattern: Check_str "R" and
 * Wait_Ready, claim the Actflg busy flag through Check2Act, disable every button and text box,
 * re-enable only the stop or jog button, set AxisNumber on the shared IAxesClass, run the command,
 * then re-enable everything, clear Actflg and finish with Check_str "B" and Wait_Ready. Stop and
 * MouseUp handlers skip that pattern so they can act while a move is running. Validating handlers
 * check typed speeds and move amounts against pulse ranges and restore the last accepted value
 * when input is bad.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;

namespace FS_911Sample
{
  public partial class FAxisCtl : Form              
  {
    /// <summary>
    /// One motion object serves both axes. Every handler sets AxisNumber to 1 or 2 right before its
    /// command, so the number must be set again on each call and never assumed from an earlier one.
    /// </summary>
    IAxesClass AxesCtl;
    /// <summary>
    /// Move amounts for axis 1 and axis 2. Load sets both to 100. The Validating handlers store the
    /// converted value: the input times 1000 when OpenClose is 1, or pulses otherwise. The
    /// Left/Right click handlers then overwrite them with the raw text box value before moving.
    /// </summary>
    double dataT, dataT1;
    /// <summary>
    /// Speed for axis 1. Load fills it from the parsed reply, Label_Speed_0_Validating stores the
    /// pulse value from ConvUnitToPulse, and Button_Speed_0_Click stores the typed value before
    /// sending it. The validator uses it to restore the text box through ConvPulseToUnit when input
    /// is rejected.
    /// </summary>
    double RateF;                                                       
    /// <summary>
    /// Same role as RateF, for axis 2.
    /// </summary>
    double RateF1;
    /// <summary>
    /// Reply to the CheckStageNum query with CRLF removed. Load acts on "1", "2" or "1,2" and
    /// leaves the designer layout unchanged for any other text.
    /// </summary>
    string stageNum;
    /// <summary>
    /// Busy flag. Check2Act claims it, and it is cleared at the end of each motion handler and by
    /// Button_Stop_0_Click.
    /// </summary>
    bool Actflg = false;

      public FAxisCtl()
      {
      InitializeComponent();
      }

    /// <summary>
    /// Test-and-set on Actflg. When idle it marks the form busy and returns true. When another
    /// action already holds the flag it returns false, and the calling handler returns without
    /// touching the stage.
    /// </summary>
    private bool Check2Act()
    {
      if (Actflg == true) return (false);
      Actflg = true;
      return (true);
    }

    /// <summary>
    /// Walks the control tree from hParent recursively and enables every ButtonBase and
    /// TextBoxBase; group boxes and labels are left as they are. It also re-enables the controls
    /// Load disabled for an absent axis, which stay out of reach only because their group box is
    /// hidden.
    /// </summary>
    private void EnableControl(Control hParent)
    {
      foreach(Control Child in hParent.Controls)
      {
        // Recursion reaches the contents of nested group boxes. A group box is neither a button
        // nor a text box, so its own Enabled state is not changed.
        if (Child.HasChildren) 
          EnableControl(Child);                                         
        if (Child is ButtonBase)                                        
          Child.Enabled = true;
        if (Child is TextBoxBase)                                       
          Child.Enabled = true;      
      }
    }

    /// <summary>
    /// Mirror of EnableControl. It disables every button and text box under hParent so no second
    /// command can be started while a motion call runs; callers then re-enable the one button that
    /// must stay live.
    /// </summary>
    private void DisableControl(Control hParent)
    {
      foreach(Control Child in hParent.Controls)
      {
        if (Child.HasChildren) 
          DisableControl(Child);                                        
        if (Child is ButtonBase)                                        
          Child.Enabled = false;
        if (Child is TextBoxBase)                                       
          Child.Enabled = false;                                        
      }
    }

    private void Button_Origin_0_Click(System.Object sender, System.EventArgs e)                  
    {
      // Keep the "R" wait before and the "B" wait after balanced when adding a path. The early
      // return after Check2Act leaves the handler with only the opening "R" wait done.
      CtlClass.Check_str = "R";
      CtlClass.Wait_Ready();
      if (Check2Act() == false) return;
      DisableControl(this);
      // Stop stays usable and focused while everything else is disabled, so the running move can
      // still be halted.
      Button_Stop_0.Enabled = true;
      Button_Stop_0.Focus();
      // WR_Move_Stp is cleared before each move, jog or origin return on either axis; the Set0
      // handlers leave it unchanged.
      CtlClass.WR_Move_Stp = false;
      AxesCtl.AxisNumber = 1;
      // EnableControl and the Actflg reset run only after ReturnOrigin returns, so the controls
      // stay disabled for the whole call. If it throws, the controls stay disabled and Actflg
      // stays set.
      AxesCtl.ReturnOrigin();
      EnableControl(this);  
      Actflg = false;
      CtlClass.Check_str = "B";
      CtlClass.Wait_Ready();
    }

    private void FAxisCtl_Load(System.Object sender, System.EventArgs e)                                 
    {
      // Default move amounts of 100. Below they are shown as 100 / 1000 = 0.1 when OpenClose is 1,
      // or through ConvPulseToUnit otherwise.
      dataT = 100;
      dataT1 = 100;

      // Hidden here, but its text is still copied from CtlClass.label1 at the end of Load.
      label1.Visible = false;                                           
  
      // When SGRS232C.Language is true, the listed captions are replaced with Japanese ones; any
      // caption not listed here keeps the designer's English text.
      if (SGRS232C.Language == true)                                    
      {  
        this.Text = "ステージ操作";
        GroupBox_Axis_0.Text = "1軸";
        GroupBox_Axis_1.Text = "2軸";
        GroupBox_Speed_0.Text = "速度";
        groupBox5.Text = "速度";
        Button_Speed_0.Text = "設定";
        Button_Speed_1.Text = "設定";
        GroupBox_Position_0.Text = "現在位置";
        groupBox4.Text = "現在位置";
        GroupBox_Move1_0.Text = "指定量移動";
        groupBox3.Text = "指定量移動";
        GroupBox_Move2_0.Text = "手動操作";
        groupBox2.Text = "手動操作";
      }
          
      // Hands this form's labels to CtlClass to hold as shared state. Unit captions come from
      // SGRS232C.UnitStr, with "/s" appended for speed.
      CtlClass.label1 = label1;                                         

      CtlClass.LabelPosition0 = Label_Position_0;                       
      Label_SpeedUnit_0.Text = SGRS232C.UnitStr + "/s";
      Label_PosiUnit_0.Text = SGRS232C.UnitStr;                         
      Label_MoveUnit_0.Text = SGRS232C.UnitStr;                         

      CtlClass.LabelPosition1 = Label_Position_1;                       
      Label_SpeedUnit_1.Text = SGRS232C.UnitStr + "/s";
      Label_PosiUnit_1.Text = SGRS232C.UnitStr;                         
      Label_MoveUnit_1.Text = SGRS232C.UnitStr;                         
 
      // AxisCtl_Flg is set true here and cleared by EndCmd_Click, FormClosing and FormClosed.
      AxesCtl = new IAxesClass();                                       
      CtlClass.AxisCtl_Flg = true;                                      

			// Queries which axes are configured. All reply handling sits inside this branch, so if
			// SGWrite returns false, stageNum stays null, no axis is hidden, and RateF and RateF1
			// stay 0.
			if (CtlClass.SGWrite(SGRS232C.SGobj.CheckStageNum() + SGRS232C.Comm_Delimiter) == true)
    	{
				stageNum = String.Empty;
				CtlClass.SGRead(ref stageNum);
      	stageNum = stageNum.Replace("\r\n", String.Empty);
 
				// Only axis 1 is present: hide the axis 2 group, disable its controls, then read
				// axis 1's speed.
				if(stageNum == "1") 
        {
          GroupBox_Axis_1.Visible = false;                              
          Button_Speed_1.Enabled = false;
          Label_Speed_1.Enabled = false;
          Button_Right_1.Enabled = false;
          Button_Left_1.Enabled = false;
          TextBox_Move_1.Enabled = false;
          Label_SpeedUnit_1.Enabled = false;
          Label_PosiUnit_1.Enabled = false;
          Label_MoveUnit_1.Enabled = false;
          Label_Position_1.Enabled = false;
          Label_Speed_1.Enabled = false;
          Button_RightFF_1.Enabled = false;
          Button_LeftFF_1.Enabled = false;
          Button_RightF_1.Enabled = false;
          Button_LeftF_1.Enabled = false;
          Button_Set0_1.Enabled = false;
          Button_Origin_1.Enabled = false;
          Button_Return0_1.Enabled = false;
          Button_Stop_1.Enabled = false;
          CtlClass.std_GetSpeed1();
          string speed0 = String.Empty;                                   
          CtlClass.SGRead(ref speed0);
          speed0 = speed0.Replace("\r\n", String.Empty);
          // Substring(1) drops the first character of the reply and throws if nothing is left
          // after CRLF removal. int.Parse then needs the rest to be a whole number; for example, a
          // remaining "1500" gives RateF = 1500.
          Label_Speed_0.Text = speed0.Substring(1);
          RateF = int.Parse(Label_Speed_0.Text);
        }
				// Only axis 2 is present: mirror of the branch above, hiding axis 1 and reading
				// axis 2's speed with std_GetSpeed2.
				if(stageNum == "2") 
        {
          GroupBox_Axis_0.Visible = false;                              
          Button_Speed_0.Enabled = false;
          Label_Speed_0.Enabled = false;
          Button_Right_0.Enabled = false;
          Button_Left_0.Enabled = false;
          TextBox_Move_0.Enabled = false;
          Label_SpeedUnit_0.Enabled = false;
          Label_PosiUnit_0.Enabled = false;
          Label_MoveUnit_0.Enabled = false;
          Label_Position_0.Enabled = false;
          Label_Speed_0.Enabled = false;
          Button_RightFF_0.Enabled = false;
          Button_LeftFF_0.Enabled = false;
          Button_RightF_0.Enabled = false;
          Button_LeftF_0.Enabled = false;
          Button_Set0_0.Enabled = false;
          Button_Origin_0.Enabled = false;
          Button_Return0_0.Enabled = false;
          Button_Stop_0.Enabled = false;
          CtlClass.std_GetSpeed2();
          string speed1 = String.Empty;                                   
          CtlClass.SGRead(ref speed1);
          speed1 = speed1.Replace("\r\n", String.Empty);
          Label_Speed_1.Text = speed1.Substring(1);
          RateF1 = int.Parse(Label_Speed_1.Text);
        }
				// Both axes are present: enable both groups and read both speeds in turn, each
				// query followed by its own SGRead. float.Parse is used here, so decimal text is
				// accepted.
				if(stageNum == "1,2") 
				{
          GroupBox_Axis_0.Enabled = true;                               
          Label_SpeedUnit_0.Enabled = true;
          Label_PosiUnit_0.Enabled = true;
          Label_MoveUnit_0.Enabled = true;
          Label_Position_0.Enabled = true;
          Label_Speed_0.Enabled = true;

          GroupBox_Axis_1.Enabled = true;                               
          Label_SpeedUnit_1.Enabled = true;
          Label_PosiUnit_1.Enabled = true;
          Label_MoveUnit_1.Enabled = true;
          Label_Position_1.Enabled = true;
          Label_Speed_1.Enabled = true;

          CtlClass.std_GetSpeed1();
          string speed0 = String.Empty;                                   
          CtlClass.SGRead(ref speed0);
          speed0 = speed0.Replace("\r\n", String.Empty);
          speed0 = speed0.Substring(1);
          Label_Speed_0.Text = speed0;
          RateF = float.Parse(Label_Speed_0.Text);

          CtlClass.std_GetSpeed2();
          string speed1 = String.Empty;                                   
          CtlClass.SGRead(ref speed1);
          speed1 = speed1.Replace("\r\n", String.Empty);
          speed1 = speed1.Substring(1);
          Label_Speed_1.Text = speed1;
          RateF1 = float.Parse(Label_Speed_1.Text);
        }
      }
        
 			// When OpenClose is 1 the amounts are shown divided by 1000, so 100 becomes 0.1;
 			// otherwise ConvPulseToUnit converts them.
 			if(SGRS232C.OpenClose == 1) 
 			{
 				TextBox_Move_0.Text = (dataT / 1000).ToString();            
 			 	TextBox_Move_1.Text = (dataT1 / 1000).ToString();           
			}  
			else
			{
				TextBox_Move_0.Text = SGRS232C.ConvPulseToUnit(dataT).ToString();
				TextBox_Move_1.Text = SGRS232C.ConvPulseToUnit(dataT1).ToString();
			}                                                           																	

      // Waits after the speed queries, then copies CtlClass.label1's text and shows both current
      // positions.
      CtlClass.Check_str = "R";
      CtlClass.Wait_Ready();
      label1.Text = CtlClass.label1.Text;                               
      Disp_Cpos();                                                      
      Disp_Cpos1();
    }

    /// <summary>
    /// Shows SGRS232C.AxisCpos for axis 1, divided by 100000 when OpenClose is 1 and unchanged
    /// otherwise. This factor differs from the 1000 used for move amounts.
    /// </summary>
    private void Disp_Cpos()                                            
    {
			if(SGRS232C.OpenClose == 1) 
			{
				Label_Position_0.Text = (SGRS232C.AxisCpos / 100000).ToString();
      }
			else
			{
				Label_Position_0.Text = SGRS232C.AxisCpos.ToString();
      }																																		
 }

    /// <summary>
    /// Axis 2 counterpart of Disp_Cpos, reading SGRS232C.AxisCpos1.
    /// </summary>
    private void Disp_Cpos1()                                           
    {
			if(SGRS232C.OpenClose == 1) 
			{ 
        Label_Position_1.Text = (SGRS232C.AxisCpos1 / 100000).ToString();
      }
   		else
			{
        Label_Position_1.Text = SGRS232C.AxisCpos1.ToString();
      }																											 
    }

    /// <summary>
    /// Clears AxisCtl_Flg and waits before closing. FormClosing and FormClosed repeat the same
    /// steps, so this sequence runs again during Close.
    /// </summary>
    private void EndCmd_Click(System.Object sender, System.EventArgs e)                                  
    {
      CtlClass.AxisCtl_Flg = false;                                      
      CtlClass.Check_str = "R";
      CtlClass.Wait_Ready();
      // Closing, as the window's X does, runs FormClosing and FormClosed and ends ShowDialog. Mono runs
      // Shown (and its wait, from which this click comes) before ShowDialog's loop, so a disposed form
      // would make ShowDialog throw.
      Close();
    }

    /// <summary>
    /// Does not go through Check2Act or Wait_Ready, so it runs even while a move holds Actflg, and
    /// it releases the flag itself.
    /// </summary>
    private void Button_Stop_0_Click(System.Object sender, System.EventArgs e)                   
    {
      AxesCtl.AxisNumber = 1;
      AxesCtl.StopStage();
      Actflg = false;
    }

    /// <summary>
    /// Same guarded sequence as Button_Origin_0_Click, but calls ReturnLogicalOrigin(1).
    /// </summary>
    private void Button_Return0_0_Click(System.Object sender, System.EventArgs e)                   
    {
      CtlClass.Check_str = "R";
      CtlClass.Wait_Ready();
      if(Check2Act() == false) return;
      DisableControl(this);
      Button_Stop_0.Enabled = true;
      Button_Stop_0.Focus();
      AxesCtl.AxisNumber = 1;
      CtlClass.WR_Move_Stp = false;
      AxesCtl.ReturnLogicalOrigin(1);
      EnableControl(this);
      Actflg = false;
      CtlClass.Check_str = "B";
      CtlClass.Wait_Ready();
    }

    /// <summary>
    /// Zeroes axis 1's position. Unlike the move handlers, it does not claim Actflg or clear
    /// WR_Move_Stp. It sets the label and SGRS232C.AxisCpos to 0 directly instead of reading them
    /// back.
    /// </summary>
    private void Button_Set0_0_Click(System.Object sender, System.EventArgs e)                   
    {
      CtlClass.Check_str = "R";
      CtlClass.Wait_Ready();
      DisableControl(this);
      Button_Stop_0.Enabled = true;
      Button_Stop_0.Focus();
      AxesCtl.AxisNumber = 1;
      AxesCtl.ResetPosition();
      Label_Position_0.Text = "0";
      SGRS232C.AxisCpos = 0;
      EnableControl(this);
      CtlClass.Check_str = "B";
      CtlClass.Wait_Ready();
    }

    private void Button_Right_0_Click(System.Object sender, System.EventArgs e)                   
    {
      CtlClass.Check_str = "R";
      CtlClass.Wait_Ready();
      if (Check2Act() == false) return;
      DisableControl(this);
      Button_Stop_0.Enabled = true;
      Button_Stop_0.Focus();
      CtlClass.WR_Move_Stp = false;                                     
      AxesCtl.AxisNumber = 1;
      dataT = Convert.ToDouble(TextBox_Move_0.Text);
      AxesCtl.MoveRelativity(SGRS232C.Unit, dataT);
      EnableControl(this);  
      Actflg = false;
      CtlClass.Check_str = "B";
      CtlClass.Wait_Ready();
    }

    private void Button_Left_0_Click(System.Object sender, System.EventArgs e)                   
    {
      CtlClass.Check_str = "R";
      CtlClass.Wait_Ready();
      if (Check2Act() == false) return;
      DisableControl(this);
      Button_Stop_0.Enabled = true;
      Button_Stop_0.Focus();
      CtlClass.WR_Move_Stp = false;                                     
      AxesCtl.AxisNumber = 1;
      dataT = Convert.ToDouble(TextBox_Move_0.Text);
      // Left moves by the negated amount; for example, a text of 2.5 gives MoveRelativity(Unit,
      // -2.5).
      AxesCtl.MoveRelativity(SGRS232C.Unit, dataT * -1);
      EnableControl(this);  
      Actflg = false;
      CtlClass.Check_str = "B";
      CtlClass.Wait_Ready();
    }

    /// <summary>
    /// Jog starts on MouseDown and stops on MouseUp. The pressed button is re-enabled after
    /// DisableControl because a disabled control receives no mouse events, and its MouseUp would
    /// then never reach StopStage.
    /// </summary>
    private void Button_RightFF_0_MouseDown(Object sender, MouseEventArgs e)                 
    {
      CtlClass.Check_str = "R";
      CtlClass.Wait_Ready();
      if (Check2Act() == false) return;
      DisableControl(this);
      Button_RightFF_0.Enabled = true;
      Button_RightFF_0.Focus();
      CtlClass.WR_Move_Stp = false;                                     
      AxesCtl.AxisNumber = 1;
      // Across the four jog buttons, the first Jog argument is true for the Right buttons and the
      // second is true for the FF buttons.
      AxesCtl.Jog(true, true);                        
      Actflg = false;
      EnableControl(this);
      Actflg = false;
      CtlClass.Check_str = "B";
      CtlClass.Wait_Ready();
    }

    /// <summary>
    /// Stops axis 1 on release without Check2Act or Wait_Ready, so it runs whether or not the
    /// MouseDown handler got the busy flag.
    /// </summary>
    private void Button_RightFF_0_MouseUp(Object sender, MouseEventArgs e)                 
    {
      AxesCtl.AxisNumber = 1;
      AxesCtl.StopStage();
    }

    private void Button_LeftFF_0_MouseDown(Object sender, MouseEventArgs e)                 
    {
      CtlClass.Check_str = "R";
      CtlClass.Wait_Ready();
      if (Check2Act() == false) return;
      DisableControl(this);
      Button_LeftFF_0.Enabled = true;
      Button_LeftFF_0.Focus();
      CtlClass.WR_Move_Stp = false;                                     
      AxesCtl.AxisNumber = 1;
      AxesCtl.Jog(false, true);                         
      Actflg = false;
      EnableControl(this);
      Actflg = false;
      CtlClass.Check_str = "B";
      CtlClass.Wait_Ready();
    }
    
    private void Button_LeftFF_0_MouseUp(Object sender, MouseEventArgs e)                 
    {
      AxesCtl.AxisNumber = 1;
      AxesCtl.StopStage();
    }

    private void Button_RightF_0_MouseDown(Object sender, MouseEventArgs e)                 
    {
      CtlClass.Check_str = "R";
      CtlClass.Wait_Ready();
      if (Check2Act() == false) return;
      DisableControl(this);
      Button_RightF_0.Enabled = true;
      Button_RightF_0.Focus();
      CtlClass.WR_Move_Stp = false;                                     
      AxesCtl.AxisNumber = 1;
      AxesCtl.Jog(true, false);                        
      Actflg = false;
      EnableControl(this);
      Actflg = false;
      CtlClass.Check_str = "B";
      CtlClass.Wait_Ready();
    }

    private void Button_RightF_0_MouseUp(Object sender, MouseEventArgs e)                 
    {
      AxesCtl.AxisNumber = 1;
      AxesCtl.StopStage();
    }

    private void Button_LeftF_0_MouseDown(Object sender, MouseEventArgs e)                 
    {
      CtlClass.Check_str = "R";
      CtlClass.Wait_Ready();
      if (Check2Act() == false) return;
      DisableControl(this);
      Button_LeftF_0.Enabled = true;
      Button_LeftF_0.Focus();
      AxesCtl.AxisNumber = 1;
      CtlClass.WR_Move_Stp = false;                                     
      AxesCtl.Jog(false, false);                         
      Actflg = false;
      EnableControl(this);
      Actflg = false;
      CtlClass.Check_str = "B";
      CtlClass.Wait_Ready();
    }

    private void Button_LeftF_0_MouseUp(Object sender, MouseEventArgs e)                 
    {
      AxesCtl.AxisNumber = 1;
      AxesCtl.StopStage();
    }

    /// <summary>
    /// Sends the typed speed with std_SetSpeed. RateF takes the text value here, while
    /// Label_Speed_0_Validating stored the pulse value, so the field holds whichever of the two ran
    /// last.
    /// </summary>
    private void Button_Speed_0_Click(System.Object sender, System.EventArgs e)                   
    {
      RateF = Convert.ToDouble(Label_Speed_0.Text);
      CtlClass.std_SetSpeed(RateF);                                       
    }

    /// <summary>
    /// The axis 2 handlers repeat the axis 1 ones with AxisNumber 2, the _1 controls, dataT1 and
    /// RateF1.
    /// </summary>
    private void Button_Origin_1_Click(System.Object sender, System.EventArgs e)                   
    {
      CtlClass.Check_str = "R";
      CtlClass.Wait_Ready();
      if (Check2Act() == false) return;
      DisableControl(this);
      Button_Stop_1.Enabled = true;
      Button_Stop_1.Focus();
      CtlClass.WR_Move_Stp = false;                                     
      AxesCtl.AxisNumber = 2;
      AxesCtl.ReturnOrigin();
      EnableControl(this);  
      Actflg = false;
      CtlClass.Check_str = "B";
      CtlClass.Wait_Ready();
    }

    /// <summary>
    /// Unlike Button_Stop_0_Click, this handler does not clear Actflg.
    /// </summary>
    private void Button_Stop_1_Click(System.Object sender, System.EventArgs e)                   
    {
      AxesCtl.AxisNumber = 2;
      AxesCtl.StopStage();
    }

    private void Button_Return0_1_Click(System.Object sender, System.EventArgs e)                   
    {
      CtlClass.Check_str = "R";
      CtlClass.Wait_Ready();
      if (Check2Act() == false) return;
      DisableControl(this);
      Button_Stop_1.Enabled = true;
      Button_Stop_1.Focus();
      CtlClass.WR_Move_Stp = false;  
      AxesCtl.AxisNumber = 2;
      AxesCtl.ReturnLogicalOrigin(2);
      EnableControl(this);
      Actflg = false;
      CtlClass.Check_str = "B";
      CtlClass.Wait_Ready();
    }

    private void Button_Set0_1_Click(System.Object sender, System.EventArgs e)                   
    {
      CtlClass.Check_str = "R";
      CtlClass.Wait_Ready();
      DisableControl(this);
      Button_Stop_1.Enabled = true;
      Button_Stop_1.Focus();
      AxesCtl.AxisNumber = 2;
      AxesCtl.ResetPosition();
      Label_Position_1.Text = "0";
      // Keeps SGRS232C.AxisCpos1 in step with the label, as Button_Set0_0_Click does for AxisCpos.
      SGRS232C.AxisCpos1 = 0;                                            
      EnableControl(this);
      CtlClass.Check_str = "B";
      CtlClass.Wait_Ready();
    }

    private void Button_Right_1_Click(System.Object sender, System.EventArgs e)                   
    {
      CtlClass.Check_str = "R";
      CtlClass.Wait_Ready();
      if (Check2Act() == false) return;
      DisableControl(this);
      Button_Stop_1.Enabled = true;
      Button_Stop_1.Focus();
      CtlClass.WR_Move_Stp = false;                                     
      AxesCtl.AxisNumber = 2;
      dataT1 = Convert.ToDouble(TextBox_Move_1.Text);
      AxesCtl.MoveRelativity(SGRS232C.Unit, dataT1);
      EnableControl(this);  
      Actflg = false;
      CtlClass.Check_str = "B";
      CtlClass.Wait_Ready();
    }

    private void Button_Left_1_Click(System.Object sender, System.EventArgs e)                   
    {
      CtlClass.Check_str = "R";
      CtlClass.Wait_Ready();
      if (Check2Act() == false) return;
      DisableControl(this);
      Button_Stop_1.Enabled = true;
      Button_Stop_1.Focus();
      CtlClass.WR_Move_Stp = false;                                     
      AxesCtl.AxisNumber = 2;
      dataT1 = Convert.ToDouble(TextBox_Move_1.Text);
      AxesCtl.MoveRelativity(SGRS232C.Unit, dataT1 * -1);
      EnableControl(this);  
      Actflg = false;
      CtlClass.Check_str = "B";
      CtlClass.Wait_Ready();
    }

    private void Button_RightFF_1_MouseDown(Object sender, MouseEventArgs e)                 
    {
      CtlClass.Check_str = "R";
      CtlClass.Wait_Ready();
      if (Check2Act() == false) return;
      DisableControl(this);
      Button_RightFF_1.Enabled = true;
      Button_RightFF_1.Focus();
      CtlClass.WR_Move_Stp = false;                                     
      AxesCtl.AxisNumber = 2;
      AxesCtl.Jog(true, true);                        
      Actflg = false;
      EnableControl(this);
      Actflg = false;
      CtlClass.Check_str = "B";
      CtlClass.Wait_Ready();
    }

    private void Button_RightFF_1_MouseUp(Object sender, MouseEventArgs e)                 
    {
      AxesCtl.AxisNumber = 2;
      AxesCtl.StopStage();
    }

    private void Button_LeftFF_1_MouseDown(Object sender, MouseEventArgs e)                 
    {
      CtlClass.Check_str = "R";
      CtlClass.Wait_Ready();
      if (Check2Act() == false) return;
      DisableControl(this);
      Button_LeftFF_1.Enabled = true;
      Button_LeftFF_1.Focus();
      CtlClass.WR_Move_Stp = false;                                     
      AxesCtl.AxisNumber = 2;
      AxesCtl.Jog(false, true);                         
      EnableControl(this);
      Actflg = false;
      CtlClass.Check_str = "B";
      CtlClass.Wait_Ready();
    }
    
    private void Button_LeftFF_1_MouseUp(Object sender, MouseEventArgs e)                 
    {
      AxesCtl.AxisNumber = 2;
      AxesCtl.StopStage();
    }

    private void Button_RightF_1_MouseDown(Object sender, MouseEventArgs e)                 
    {
      CtlClass.Check_str = "R";
      CtlClass.Wait_Ready();
      if (Check2Act() == false) return;
      DisableControl(this);
      Button_RightF_1.Enabled = true;
      Button_RightF_1.Focus();
      CtlClass.WR_Move_Stp = false;                                     
      AxesCtl.AxisNumber = 2;
      AxesCtl.Jog(true, false);                        
      EnableControl(this);
      Actflg = false;
      CtlClass.Check_str = "B";
      CtlClass.Wait_Ready();
    }

    private void Button_RightF_1_MouseUp(Object sender, MouseEventArgs e)                 
    {
      AxesCtl.AxisNumber = 2;
      AxesCtl.StopStage();
    }

    private void Button_LeftF_1_MouseUp(Object sender, MouseEventArgs e)                 
    {
      AxesCtl.AxisNumber = 2;
      AxesCtl.StopStage();
    }

    private void Button_LeftF_1_MouseDown(Object sender, MouseEventArgs e)                 
    {
      CtlClass.Check_str = "R";
      CtlClass.Wait_Ready();
      if (Check2Act() == false) return;
      DisableControl(this);
      Button_LeftF_1.Enabled = true;
      Button_LeftF_1.Focus();
      CtlClass.WR_Move_Stp = false;                                     
      AxesCtl.AxisNumber = 2;
      AxesCtl.Jog(false, false);                         
      // This handler waits once more after Jog, on top of the closing "B" wait, before releasing
      // the flag.
      CtlClass.Wait_Ready();
      Actflg = false;
      EnableControl(this);
      Actflg = false;
      CtlClass.Check_str = "B";
      CtlClass.Wait_Ready();
    }

    /// <summary>
    /// Sends axis 2's speed through std_SetSpeed1, with the same RateF1 overwrite as on axis 1.
    /// </summary>
    private void Button_Speed_1_Click(System.Object sender, System.EventArgs e)                   
    {
      RateF1 = Convert.ToDouble(Label_Speed_1.Text);
      CtlClass.std_SetSpeed1(RateF1);                                       
    }

    /// <summary>
    /// Runs after FormClosing and repeats the same steps.
    /// </summary>
    private void FAxisCtl_FormClosed(object sender, FormClosedEventArgs e)	
    {
      CtlClass.AxisCtl_Flg = false;                                      
      CtlClass.Check_str = "R";
      CtlClass.Wait_Ready();
    }

		/// <summary>
		/// Once the form is on screen, sets Check_str to "B" and waits, matching the closing half
		/// of the motion handlers.
		/// </summary>
		private void FAxisCtl_Shown(object sender, EventArgs e)          
		{
      CtlClass.Check_str = "B";
      CtlClass.Wait_Ready();
    }
    
		/// <summary>
		/// Clears AxisCtl_Flg and waits. It never sets e.Cancel, so closing always proceeds.
		/// </summary>
		private void FAxisCtl_FormClosing(object sender, FormClosingEventArgs e)	
    {
      CtlClass.AxisCtl_Flg = false;                                      
      CtlClass.Check_str = "R";
      CtlClass.Wait_Ready();
    }

		/// <summary>
		/// Checks the axis 1 speed text when focus leaves the box. Text that is not a number, or
		/// whose pulse value falls outside 1 to 50000000, shows an error, restores the box from
		/// ConvPulseToUnit(RateF) and sets e.Cancel to keep focus. A valid entry stores the pulse
		/// value in RateF.
		/// </summary>
		private void Label_Speed_0_Validating(object sender, CancelEventArgs e) //速度                 
    {
      double x;
      double val;
			string MsgStr = "Input Error";
			string MsgTtl = "Error";

			// TryParse rejects empty or non-numeric text, so the later double.Parse of the same
			// text cannot fail.
			if(double.TryParse(Label_Speed_0.Text, out val) == false)
			{
		      MessageBox.Show(MsgStr, MsgTtl, MessageBoxButtons.OK, MessageBoxIcon.Error);

 				x = SGRS232C.ConvPulseToUnit(RateF);
				Label_Speed_0.Text = x.ToString();
				e.Cancel = true;
      	return;
			}
 			
			x = SGRS232C.ConvUnitToPulse(double.Parse(Label_Speed_0.Text));
    	// The bounds apply to the converted pulse value, not to the number typed, and both ends
    	// are accepted.
    	if (x < 1 || x > 50000000)     // 1 ~ 50 000 000    
      {                                                                 
      	MessageBox.Show(MsgStr, MsgTtl, MessageBoxButtons.OK, MessageBoxIcon.Error);
 
 				x = SGRS232C.ConvPulseToUnit(RateF);
				Label_Speed_0.Text = x.ToString();
				e.Cancel = true;
      	return;
			}

			RateF = x;
  	}

    /// <summary>
    /// Axis 2 version of Label_Speed_0_Validating, reading and updating RateF1.
    /// </summary>
    private void Label_Speed_1_Validating(object sender, CancelEventArgs e) //速度                 
    {
      double x;
      double val;
			string MsgStr = "Input Error";
			string MsgTtl = "Error";

			if(double.TryParse(Label_Speed_1.Text, out val) == false)
			{
		      MessageBox.Show(MsgStr, MsgTtl, MessageBoxButtons.OK, MessageBoxIcon.Error);

 				x = SGRS232C.ConvPulseToUnit(RateF1);
				Label_Speed_1.Text = x.ToString();
				e.Cancel = true;
      	return;
			}
 			
			x = SGRS232C.ConvUnitToPulse(double.Parse(Label_Speed_1.Text));
    	if (x < 1 || x > 50000000)     // 1 ~ 50 000 000    
      {                                                                 
      	MessageBox.Show(MsgStr, MsgTtl, MessageBoxButtons.OK, MessageBoxIcon.Error);
 
 				x = SGRS232C.ConvPulseToUnit(RateF1);
				Label_Speed_1.Text = x.ToString();
				e.Cancel = true;
      	return;
			}

			RateF1 = x;
  	}

		/// <summary>
		/// Checks the axis 1 move amount. tmp is the input times 1000 when OpenClose is 1 (2.5
		/// gives 2500), or ConvUnitToPulse of the input otherwise. Rejected input restores the box
		/// from ConvPulseToUnit(dataT) and keeps focus; accepted input stores tmp in dataT. The
		/// error text is built from ConvPulseToUnit(9999999).
		/// </summary>
		private void TextBox_Move_0_Validating(object sender, CancelEventArgs e) //移動量             
    {
      double x,val;
      double tmp;
			double tmpmax = SGRS232C.ConvPulseToUnit(9999999.0);
			string MsgStr = "Input Error\r\n" + (tmpmax * -1).ToString() + "->" + tmpmax.ToString();
			string MsgTtl = "Error";

			if(double.TryParse(TextBox_Move_0.Text, out val) == false)
			{
		      MessageBox.Show(MsgStr, MsgTtl, MessageBoxButtons.OK, MessageBoxIcon.Error);
 
 				TextBox_Move_0.Text = SGRS232C.ConvPulseToUnit(dataT).ToString();
				e.Cancel = true;
      	return;
			}
 
			x = double.Parse(TextBox_Move_0.Text);
 			if(SGRS232C.OpenClose == 1) 
 			{
 				tmp = x * 1000;																						
			}
			else 
			{
 				tmp = SGRS232C.ConvUnitToPulse(x);
			}
			
 			// Both ends are accepted, so exactly ±99999999 passes. When OpenClose is 1 that is a
 			// typed ±99999.999.
 			if (tmp < -99999999 || tmp > 99999999)     
   		{                                                           
      	MessageBox.Show(MsgStr, MsgTtl, MessageBoxButtons.OK, MessageBoxIcon.Error);
 
 				TextBox_Move_0.Text = SGRS232C.ConvPulseToUnit(dataT).ToString();
				e.Cancel = true;
      	return;
      }

      dataT = tmp;
    }

		/// <summary>
		/// Axis 2 version of TextBox_Move_0_Validating, reading and updating dataT1.
		/// </summary>
		private void TextBox_Move_1_Validating(object sender, CancelEventArgs e) //移動量                 
    {
      double x, val;
      double tmp;
			double tmpmax = SGRS232C.ConvPulseToUnit(9999999.0);
			string MsgStr = "Input Error\r\n" + (tmpmax * -1).ToString() + "->" + tmpmax.ToString();
			string MsgTtl = "Error";

			if(double.TryParse(TextBox_Move_1.Text, out val) == false)
			{
		      MessageBox.Show(MsgStr, MsgTtl, MessageBoxButtons.OK, MessageBoxIcon.Error);

 				TextBox_Move_1.Text = SGRS232C.ConvPulseToUnit(dataT1).ToString();
				e.Cancel = true;
      	return;
			}
 
			x = double.Parse(TextBox_Move_1.Text);
 			if(SGRS232C.OpenClose == 1) 
 			{
 				tmp = x * 1000;																						
			}
			else 
			{
 				tmp = SGRS232C.ConvUnitToPulse(x);
			}
			
 			if (tmp < -99999999 || tmp > 99999999)     
   		{                                                          
      	MessageBox.Show(MsgStr, MsgTtl, MessageBoxButtons.OK, MessageBoxIcon.Error);
 
 				TextBox_Move_1.Text = SGRS232C.ConvPulseToUnit(dataT1).ToString();
				e.Cancel = true;
      	return;
      }

      dataT1 = tmp;
  	}
  }
}
