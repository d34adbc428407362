Imports System.Reflection

Public Class SynolorTests
    ''' <summary>
    ''' Non-public instance fields are included so the private controls of dialog forms can be read.
    ''' </summary>
    Private Const All As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance

    Private Shared Function Field(ByVal o As Object, ByVal name As String, Optional ByVal type As Type = Nothing) As Object
        ' The type argument lets the lookup start at a base class, because GetField does not
        ' return private fields declared in a base type.
        Return If(type, o.GetType()).GetField(name, All).GetValue(o)
    End Function

    ''' <summary>Types the name into Mono's file dialog window and clicks Save or Open.</summary>
    Private Shared Function Choose(ByVal file As String) As Action(Of Form)
        Return Sub(f)
                   ' The modal form seen is the dialog's window, and its owner field leads back to
                   ' the FileDialog object.
                   Dim dialog As Object = Field(f, "owner")
                   Field(dialog, "fileNameComboBox", GetType(FileDialog)).Text = file
                   Field(dialog, "openSaveButton", GetType(FileDialog)).PerformClick()
               End Sub
    End Function

    ''' <summary>Fills Synolor's password dialog (AES, its default) and clicks OK.</summary>
    Private Shared Function Pass(ByVal text As String) As Action(Of Form)
        Return Sub(f)
                   Field(f, "Passbox").Text = text
                   ' Only the set-password form has a confirm box to fill.
                   If TypeOf f Is Synolor.SPass Then Field(f, "Confbox").Text = text
                   Field(f, "OKbutton").PerformClick()
               End Sub
    End Function

    <Fact>
    Public Sub ExportedTextImportsBackIntoTheBox()
        Dim m = OpenMain()
        Dim file As String = Path.GetFullPath("doc.syn")
        ' The file is deleted first so that the export starts with no file there.
        IO.File.Delete(file)
        Try
            m.Box.Text = "Line one" & vbLf & "and two"
            ' The answers come in the order the two commands open their windows: a file dialog,
            ' then the password form, for each.
            AnswerDialogs(Choose(file), Pass("secret"), Choose(file), Pass("secret"))
            CallPrivate(m, "ExportClick", Nothing, EventArgs.Empty)
            m.Box.Text = "other"
            CallPrivate(m, "ImportSynolor", Nothing, EventArgs.Empty)
            Assert.Equal({"Export SYNOLOR", "Set Password", "Import SYNOLOR", "Password"}, Seen)
            ' Import restores the exported text, LF included.
            Assert.Equal("Line one" & vbLf & "and two", m.Box.Text)
            Assert.Equal("Done", m.StatusLabel.Text)
        Finally
            m.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub AFailedExportIsReportedAsASynolorError()
        Dim m = OpenMain()
        Try
            ' No file can be made under /proc, so Export fails after the password is set.
            AnswerDialogs(Choose("/proc/doc.syn"), Pass(""), DialogResult.OK)
            CallPrivate(m, "ExportClick", Nothing, EventArgs.Empty)
            Assert.Equal({"Export SYNOLOR", "Set Password", "Synolor Load Error"}, Seen)
            ' The status line still reaches Done after the failure.
            Assert.Equal("Done", m.StatusLabel.Text)
        Finally
            m.Dispose()
        End Try
    End Sub
End Class
