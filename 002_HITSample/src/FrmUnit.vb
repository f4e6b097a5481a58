' Lets the user pick one of three units from a combo box and stores the chosen index in the shared
' Unittype when the form closes, whichever way it closes. Captions are Japanese when Language is
' True; otherwise only the English item texts are set here.
Imports HITSample.mdlCommon

Public Class FrmUnit

    Private Sub FrmUnit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If Language = True Then
            Me.Text = "単位"
            Label1.Text = "単位：[パルス/マイクロメーター/度]"
            Button1.Text = "選択"

            ' The insert order is fixed because FormClosed maps indices 0, 1 and 2 straight to
            ' Unittype 0, 1 and 2.
            ComboBox1.Items.Insert(0, "パルス")
            ComboBox1.Items.Insert(1, "マイクロメーター")
            ComboBox1.Items.Insert(2, "角度")
        Else
            ComboBox1.Items.Insert(0, "pulse")
            ComboBox1.Items.Insert(1, "micrometer[μm]")
            ComboBox1.Items.Insert(2, "Degree[°]")

        End If
        ' Preselects the first entry, so closing without a choice still stores Unittype 0.
        ComboBox1.SelectedIndex = 0
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()


    End Sub

    ''' <summary>
    ''' Any other SelectedIndex, such as -1, leaves Unittype unchanged.
    ''' </summary>
    Private Sub FrmUnit_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If (ComboBox1.SelectedIndex = 0) Then

            Unittype = 0
        ElseIf (ComboBox1.SelectedIndex = 1) Then
            Unittype = 1
        ElseIf (ComboBox1.SelectedIndex = 2) Then
            Unittype = 2

        End If
        ' Leaves the list empty, so the inserts in Load start again from index 0.
        ComboBox1.Items.Clear()
    End Sub
End Class
