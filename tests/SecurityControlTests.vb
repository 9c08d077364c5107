Imports RaldaLin

''' <summary>
''' Checks SecurityControl only through SetLevel, GetLevel and its child controls found by name:
''' lblStatus for the word and colour, and ImgLevel1 to ImgLevel6 for the pictures. Each test builds
''' a fresh control in a Using block so it is disposed, and AssertOnlyPicture is the shared check on
''' all six pictures.
''' </summary>
Public Class SecurityControlTests

    ' One score for each branch of the rule: the word, its colour and the one picture shown.
    <Theory>
    <InlineData(0, "Poor", "Red", 1)>
    <InlineData(1, "Poor", "Red", 1)>
    <InlineData(2, "Poor", "Orange", 2)>
    <InlineData(3, "Medium", "Orange", 3)>
    <InlineData(4, "Medium", "LightGreen", 4)>
    <InlineData(5, "Medium", "Green", 5)>
    <InlineData(6, "Strong", "Green", 6)>
    <InlineData(9, "Strong", "DarkGreen", 6)>
    Public Sub SetLevelShowsTheWordItsColourAndOnePicture(Score As Integer, Word As String, Colour As String, Level As Integer)
        Using Control As New SecurityControl()
            Control.SetLevel(Score)
            Assert.Equal(Word, Control.GetLevel())
            ' Colours are compared as ARGB values, so a named colour matches the same colour
            ' however the label holds it.
            Assert.Equal(Color.FromName(Colour).ToArgb(), Control.Controls("lblStatus").ForeColor.ToArgb())
            AssertOnlyPicture(Control, Level)
        End Using
    End Sub

    <Fact>
    Public Sub SecondSetLevelHidesTheEarlierPicture()
        Using Control As New SecurityControl()
            Control.SetLevel(6)
            ' Going down from 6 to 2 checks that the first picture is hidden again rather than
            ' left visible.
            Control.SetLevel(2)
            AssertOnlyPicture(Control, 2)
        End Using
    End Sub

    <Fact>
    Public Sub GetLevelBeforeSetLevelIsTheLabelsInitialText()
        Using Control As New SecurityControl()
            Assert.Equal("Label1", Control.GetLevel())
        End Using
    End Sub

    Private Sub AssertOnlyPicture(Control As SecurityControl, Level As Integer)
        For I = 1 To 6
            Dim Picture = CType(Control.Controls("ImgLevel" & I), PictureBox)
            Assert.Equal(I = Level, Picture.Visible)
            ' Every picture, hidden or not, must hold a 107 by 32 image.
            Assert.Equal(New Size(107, 32), Picture.Image.Size)
        Next
    End Sub

End Class
