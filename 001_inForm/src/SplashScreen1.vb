''' <summary>
''' Load formats Version.Text in place, so the designer text must keep its {0} placeholder or the
''' version never appears.
''' </summary>
Public NotInheritable Class SplashScreen1

	' This form has a background image at the left,
	' and a table layout panel that contains the
	' detailed information to the right of the image.
	' Here, we initialize the info panel with the
	' title, version and copyright information.
	Private Sub SplashScreen1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

		' Initialize the application title label
		' The title will be the value of the application Title property (from Project Properties).
		' If the AssemblyTitle attribute is not set in the Project Properties,
		' the Title property will be set to the name of the application executable.
		' (e.g. "HelpAbout.exe")
		If My.Application.Info.Title <> "" Then
			ApplicationTitle.Text = My.Application.Info.Title
		Else
			' An empty Title falls back to the assembly name, with any extension stripped.
			ApplicationTitle.Text = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
		End If

		' Initialize the version label.
		Version.Text = System.String.Format(Version.Text, My.Application.Info.Version)

		' Initialize the copyright label.
		Copyright.Text = My.Application.Info.Copyright

	End Sub

End Class
