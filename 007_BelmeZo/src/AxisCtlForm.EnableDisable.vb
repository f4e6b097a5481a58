Partial Friend Class AxisCtlForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enables all ButtonBase-derived and TextBoxBase-derived objects within the container.
    ''' </summary>
    ''' <param name="hParent">the container control to contain</param>
    Public Shared Sub EnableControl(ByVal hParent As Control)
        Dim k As System.Windows.Forms.Control
        For Each k In hParent.Controls

            ' Nested containers are walked first so their buttons and text boxes are reached; the
            ' container's own Enabled stays unchanged.
            If k.HasChildren Then EnableControl(k)

            '-- ButtonBase-derived
            If TypeOf k Is System.Windows.Forms.ButtonBase Then
                ' Set unconditionally, so a button disabled for another reason is turned back on
                ' too.
                k.Enabled = True
            End If

            '-- TextBoxBase-derived
            If TypeOf k Is System.Windows.Forms.TextBoxBase Then
                k.Enabled = True
            End If

        Next
    End Sub

    ''' <summary>
    ''' Disables all ButtonBase-derived and TextBoxBase-derived objects within the container.
    ''' </summary>
    ''' <param name="hParent">the container control to contain</param>
    Public Shared Sub DisableControl(ByVal hParent As Control)
        Dim k As System.Windows.Forms.Control
        For Each k In hParent.Controls

            ' Same walk as EnableControl, so both touch the same controls.
            If k.HasChildren Then DisableControl(k)

            '-- ButtonBase-derived
            If TypeOf k Is System.Windows.Forms.ButtonBase Then
                k.Enabled = False
            End If

            '-- TextBoxBase-derived
            If TypeOf k Is System.Windows.Forms.TextBoxBase Then
                k.Enabled = False
            End If
        Next
    End Sub

End Class
