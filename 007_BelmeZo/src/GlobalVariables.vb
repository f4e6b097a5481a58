''' <summary>
''' Holds application-wide state as Shared auto-implemented properties, so every form and module
''' reads and writes one single copy without creating an instance. Nothing here validates or
''' synchronizes the values, so the last assignment wins and callers must keep their own ranges.
''' Properties with no initializer start at their type's default: 0 for Short and Int32, False for
''' Boolean and Nothing for String arrays.
''' </summary>
Public Class GlobalVariables
    Public Shared Property System_type() As Short = 0
    Public Shared Property ACK_type As Short
    ''' <summary>
    ''' Declared as Int32 rather than Short, so it can count well past 32767; it starts at 1000, not
    ''' 0.
    ''' </summary>
    Public Shared Property ResId() As Int32 = 1000
    ''' <summary>
    ''' These flags start False and change only when other code assigns them; nothing in this class
    ''' resets them.
    ''' </summary>
    Public Shared Property For_Each_COM() As Boolean = False
    Public Shared Property AlreadyComListIndexSelected() As Boolean = False
    Public Shared Property AlreadyComListIndexConnected() As Boolean = False
    ''' <summary>
    ''' Being Short, assigning an Integer index above 32767 throws OverflowException on the implicit
    ''' conversion.
    ''' </summary>
    Public Shared Property ComList_SelectedIndex() As Short = 0
    Public Shared Property Number_of_able_to_use_com As Short
    ''' <summary>
    ''' Starts at 1 rather than 0.
    ''' </summary>
    Public Shared Property Number_of_Active_axis() As Short = 1


    ''' <summary>
    ''' No initializer, so this starts at 0 and the read flag starts at False.
    ''' </summary>
    Public Shared Property Setup As Short
    Public Shared Property Setup_value_read() As Boolean
    Public Shared Property Copy_value_MyRows() As Short
    Public Shared Property OpenReadFromSetupFile_System_type() As Short
    ''' <summary>
    ''' Twenty separate Int32 properties, each starting at 0; they cannot be looped over by index,
    ''' so every one must be read or written by name.
    ''' </summary>
    Public Shared Property Setup_value_1() As Int32
    Public Shared Property Setup_value_2() As Int32
    Public Shared Property Setup_value_3() As Int32
    Public Shared Property Setup_value_4() As Int32
    Public Shared Property Setup_value_5() As Int32
    Public Shared Property Setup_value_6() As Int32
    Public Shared Property Setup_value_7() As Int32
    Public Shared Property Setup_value_8() As Int32
    Public Shared Property Setup_value_9() As Int32
    Public Shared Property Setup_value_10() As Int32
    Public Shared Property Setup_value_11() As Int32
    Public Shared Property Setup_value_12() As Int32
    Public Shared Property Setup_value_13() As Int32
    Public Shared Property Setup_value_14() As Int32
    Public Shared Property Setup_value_15() As Int32
    Public Shared Property Setup_value_16() As Int32
    Public Shared Property Setup_value_17() As Int32
    Public Shared Property Setup_value_18() As Int32
    Public Shared Property Setup_value_19() As Int32
    Public Shared Property Setup_value_20() As Int32

    Public Shared Property DGVMem_CellValueChanged_need() As Boolean = False
    ''' <summary>
    ''' Starts at 1 rather than 0.
    ''' </summary>
    Public Shared Property Copy_of_SetIdx() As Short = 1
    Public Shared Property DataGridViewCellChangeEventEnable() As Boolean = False


    ''' <summary>
    ''' Each selected_E array pairs with the combo cell below it. It is Nothing until assigned, so
    ''' reading Length first throws NullReferenceException.
    ''' </summary>
    Public Shared Property selected_E_0() As String()
    ''' <summary>
    ''' One cell object is created when the shared members first initialize. Every caller gets that
    ''' same object, so changing its Items or Value affects everyone who holds it.
    ''' </summary>
    Public Shared Property cmb_selected_E_0() As System.Windows.Forms.DataGridViewComboBoxCell = New DataGridViewComboBoxCell()

    Public Shared Property selected_E_1() As String()
    Public Shared Property cmb_selected_E_1() As System.Windows.Forms.DataGridViewComboBoxCell = New DataGridViewComboBoxCell()

    Public Shared Property selected_E_2() As String()
    Public Shared Property cmb_selected_E_2() As System.Windows.Forms.DataGridViewComboBoxCell = New DataGridViewComboBoxCell()

    Public Shared Property selected_E_3() As String()
    Public Shared Property cmb_selected_E_3() As System.Windows.Forms.DataGridViewComboBoxCell = New DataGridViewComboBoxCell()

    Public Shared Property selected_E_4() As String()
    Public Shared Property cmb_selected_E_4() As System.Windows.Forms.DataGridViewComboBoxCell = New DataGridViewComboBoxCell()

    Public Shared Property selected_E_5() As String()
    Public Shared Property cmb_selected_E_5() As System.Windows.Forms.DataGridViewComboBoxCell = New DataGridViewComboBoxCell()

    Public Shared Property selected_E_6() As String()
    Public Shared Property cmb_selected_E_6() As System.Windows.Forms.DataGridViewComboBoxCell = New DataGridViewComboBoxCell()

    Public Shared Property selected_E_7() As String()
    Public Shared Property cmb_selected_E_7() As System.Windows.Forms.DataGridViewComboBoxCell = New DataGridViewComboBoxCell()

    Public Shared Property selected_E_8() As String()
    Public Shared Property cmb_selected_E_8() As System.Windows.Forms.DataGridViewComboBoxCell = New DataGridViewComboBoxCell()

    Public Shared Property selected_E_9() As String()
    Public Shared Property cmb_selected_E_9() As System.Windows.Forms.DataGridViewComboBoxCell = New DataGridViewComboBoxCell()

    Public Shared Property selected_E_10() As String()
    Public Shared Property cmb_selected_E_10() As System.Windows.Forms.DataGridViewComboBoxCell = New DataGridViewComboBoxCell()


    ''' <summary>
    ''' Same array and shared combo cell pairing as the entries above.
    ''' </summary>
    Public Shared Property selected_E_13() As String()
    Public Shared Property cmb_selected_E_13() As System.Windows.Forms.DataGridViewComboBoxCell = New DataGridViewComboBoxCell()

End Class
