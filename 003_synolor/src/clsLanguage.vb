Imports System.ComponentModel
Imports System.Globalization
Imports System.Windows.Forms
Imports System.Resources
Imports System.Threading


Public Class clsLanguage
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Only sv and en update clsfrm.CurrentLanguage. Any other code still reaches ApplyLocale,
    ''' where new CultureInfo throws for a name it does not know.
    ''' </summary>
    Public Sub ChangeLanguage(ByRef mainForm As Form, lang As String)
        Dim Verktygsfunc As New clsFlyttal
        If lang.CompareTo("sv") = 0 Then
            clsfrm.CurrentLanguage = enumLanguage.Sv
        ElseIf lang.CompareTo("en") = 0 Then
            clsfrm.CurrentLanguage = enumLanguage.En
        End If
        ApplyLocale(mainForm, lang)
        Verktygsfunc.SetLanguage()
        cyraDex.InputParam.SetLanguage() 'Set language used in the input/output-params names. Switches the language used in "GetParType".
    End Sub

    Private Sub ApplyLocale(ByRef formToChange As Form, ByVal language As String)
        Dim ci As CultureInfo = New CultureInfo(language)
        Dim rm As ComponentResourceManager = New ComponentResourceManager(formToChange.GetType())
        ' Both cultures are set: the UI culture drives resource lookup, and CurrentCulture drives
        ' number and date formatting elsewhere, such as Convert.ToString in clsInputParam.
        Thread.CurrentThread.CurrentUICulture = ci
        Thread.CurrentThread.CurrentCulture = ci
        ' $this is the resource prefix the Windows Forms designer uses for the form itself. Each
        ' control is then looked up under its own Name.
        rm.ApplyResources(formToChange, "$this", ci)

        For Each ctl As Control In formToChange.Controls
            ApplyLocaleToControl(ctl, rm, ci)
        Next
    End Sub

    Private Sub ApplyLocaleToControl(ByVal ctl As Control, ByVal component_resource_manager As ComponentResourceManager, ByVal culture_info As CultureInfo)
        component_resource_manager.ApplyResources(ctl, ctl.Name, culture_info)

        ' If this is a menu or a toolbar, localize its menu items
        If TypeOf ctl Is MenuStrip Then
            Dim menu_strip As MenuStrip = DirectCast(ctl, MenuStrip)
            Try
                For Each item As Object In menu_strip.Items
                    If TypeOf item Is ToolStripMenuItem Then
                        ApplyLocaleToToolStripItem(DirectCast(item, ToolStripItem),
                                                   component_resource_manager,
                                                   culture_info)
                    End If
                Next
            Catch ex As Exception
                Debug.Print("Not a MenuStrip: " & ctl.ToString)
                Exit Sub
            End Try
        ElseIf TypeOf ctl Is ToolStrip And Not TypeOf ctl Is StatusStrip Then
            Dim tool_strip As ToolStrip = DirectCast(ctl, ToolStrip)
            For Each item As Object In tool_strip.Items
                component_resource_manager.ApplyResources(item, item.Name, culture_info)
            Next
        Else
            ' Recursion reaches controls nested at any depth inside panels and group boxes.
            For Each child_ctl As Control In ctl.Controls
                ApplyLocaleToControl(child_ctl, component_resource_manager, culture_info)
            Next
        End If
    End Sub

    Private Sub ApplyLocaleToToolStripItem(ByVal item As ToolStripItem, ByVal component_resource_manager As ComponentResourceManager, ByVal culture_info As CultureInfo)
        component_resource_manager.ApplyResources(item, item.Name, culture_info)

        Dim menu_item As ToolStripMenuItem = TryCast(item, ToolStripMenuItem)
        If menu_item IsNot Nothing Then
            ' Each submenu is handled recursively, to any depth.
            For Each dropdown_item As ToolStripItem In menu_item.DropDownItems
                ApplyLocaleToToolStripItem(dropdown_item, component_resource_manager, culture_info)
            Next
        End If
    End Sub
End Class
