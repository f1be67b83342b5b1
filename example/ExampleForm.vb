''' <summary>
''' A form that holds a few controls of each library.
''' </summary>
Public Class ExampleForm
    Inherits Form

    ''' <summary>
    ''' Places a gradient button and label along the top row. Below them go a pie whose two
    ''' categories share the 100 master value as 30 and 70, and a running scrolling_text that steps
    ''' every 150 milliseconds.
    ''' </summary>
    Public Sub New()
        Text = "style_controls and animation_controls"
        ClientSize = New Size(480, 360)
        Controls.Add(New style_controls.GradientControls.styles.CustomButton With {.Text = "CustomButton", .Location = New Point(10, 10), .Size = New Size(120, 32)})
        Controls.Add(New style_controls.GradientControls.styles.custom_label With {.Text = "custom_label", .Location = New Point(140, 10), .Size = New Size(150, 32)})
        Controls.Add(New animation_controls.piechart With {.Location = New Point(10, 60), .Size = New Size(160, 160), .master_value = 100,
                     .catagory1_Name = "first", .catagory1_value = 30, .catagory1_color = Color.SteelBlue,
                     .catagory2_Name = "second", .catagory2_value = 70, .catagory2_color = Color.Orange})
        Controls.Add(New animation_controls.scrolling_text With {.Location = New Point(10, 240), .Size = New Size(300, 30),
                     .scrolltext = "animation_controls scrolling_text", .interval = 150, .enable = True})
    End Sub

    Public Shared Sub Main()
        ' Application.Run shows the form and runs its message loop until the form is closed.
        Application.Run(New ExampleForm)
    End Sub
End Class
