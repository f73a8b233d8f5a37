' Translates Windows Forms screens from a compiled .resources file. The constructor loads every
' key/value pair into a dictionary, and GetString looks a key up with a fallback.
' TranslateControls walks a control tree recursively, builds keys of the form scope.name.Property
' and replaces each text with the stored translation; TranslateMenu does the same for tool-strip
' items and their drop-downs. GetControlsText and GetMenuTexts walk the same tree and collect
' scope.name.Property=text lines whose keys match the ones GetString is asked for. Caught
' exceptions are raised through the shared InternalError event instead of being thrown, so
' handlers should be attached before the constructor runs.
Option Compare Text
Option Explicit On
Option Strict On
Option Infer On

Imports System.Resources

Namespace STSPrint
Public Class LanguagesManager

#Region "Class variables"

  ''' <summary>
  ''' Translation table filled only by ReadResourcesFile. With the default comparer, keys match
  ''' exactly and case-sensitively, and a key read twice keeps the later value.
  ''' </summary>
  Private _strings As New Dictionary(Of String, String)

#End Region

#Region "Class properties"

  ''' <summary>
  ''' Path of the .resources file. It is set by the parameterized constructor before loading and is
  ''' not read again if it changes later.
  ''' </summary>
  Public Property Filename As String = String.Empty

  ''' <summary>
  ''' Raised with every error the manager catches. The program hooks its internal-error handler here.
  ''' </summary>
  Public Shared Event InternalError(ByVal ex As Exception)

#End Region

#Region "Class functions and subroutines"

  ''' <summary>
  ''' Leaves the table empty, so every GetString call returns its default and translation leaves all
  ''' texts unchanged.
  ''' </summary>
  Sub New()
  End Sub

  ''' <summary>
  ''' Initialize manager and read resources file
  ''' </summary>
  ''' <param name="resourcesFile"></param>
  Public Sub New(ByVal resourcesFile As String)

    Try
      ' Must be set first because ReadResourcesFile reads this property rather than taking a
      ' parameter.
      Filename = resourcesFile

      ' Errors from this load reach only InternalError handlers that were attached before
      ' construction.
      Call ReadResourcesFile()

    Catch ex As Exception
      RaiseEvent InternalError(ex)
    End Try

  End Sub

  ''' <summary>
  ''' Read resources file
  ''' </summary>
  ''' <returns></returns>
  Private Function ReadResourcesFile() As Boolean

    Dim toReturn As Boolean = False

    Try
      ' A missing file is not treated as an error: the method returns without raising
      ' InternalError and the table stays empty.
      If System.IO.File.Exists(Filename) = False Then Return toReturn
      ' ResourceSet reads the binary .resources format; a file in another format throws here and
      ' is reported through InternalError.
      Dim resouces As ResourceSet = New ResourceSet(Filename)
      Dim resource As DictionaryEntry
      'Add key and string into dictionary
      For Each resource In resouces
        ' Indexer assignment rather than Add, so a repeated key overwrites instead of throwing. A
        ' value CStr cannot convert throws and stops the loop, keeping the entries already copied.
        _strings(CStr(resource.Key)) = CStr(resource.Value)
      Next
      ' All pairs are copied into _strings by now, so the set is not needed past this point.
      resouces.Close()

      resouces.Dispose()

      Return toReturn
    Catch ex As Exception
      RaiseEvent InternalError(ex)

      toReturn = False
      Return toReturn
    End Try

  End Function

  ''' <summary>
  ''' Return string
  ''' </summary>
  ''' <param name="key"></param>
  ''' <param name="defaultValue"></param>
  ''' <returns></returns>
  Public Function GetString(ByVal key As String, Optional ByVal defaultValue As String = "") As String

    ' Starting from the caller's fallback means a missing key yields defaultValue, and so does a
    ' Nothing key, where ContainsKey throws and the error is reported. Example: with key
    ' "MainForm.btnOk.Text" absent and default "OK", the result is "OK".
    Dim toReturn As String = defaultValue

    Try
      If _strings.ContainsKey(key) = True Then
        toReturn = _strings(key)
      End If

    Catch ex As Exception
      RaiseEvent InternalError(ex)
    End Try

    Return toReturn
  End Function

  ''' <summary>
  ''' Translate controls
  ''' </summary>
  Public Sub TranslateControls(ByVal controlName As String, ByVal control As Control)

    Try

      ' Branches are tested top to bottom and only the first match runs, so a control whose type
      ' derives from an earlier-listed class is handled by that earlier branch. Each branch passes
      ' the current text as the fallback, so an untranslated item keeps its text.
      If control.GetType() Is GetType(ToolBar) Or control.GetType().IsSubclassOf(GetType(ToolBar)) Then
        Dim toolBarControl As ToolBar = DirectCast(control, ToolBar)
        If IsNothing(toolBarControl) = True Then Exit Sub
        'Load buttons
        For Each b As ToolBarButton In toolBarControl.Buttons
          ' ToolBar buttons get only their tooltips translated, under keys ending in .ToolTipText.
          b.ToolTipText = GetString(String.Format("{0}.{1}.ToolTipText", controlName, b.Name), b.ToolTipText)
        Next

      ElseIf control.GetType() Is GetType(ListView) Or control.GetType().IsSubclassOf(GetType(ListView)) Then
        Dim listViewControl As ListView = DirectCast(control, ListView)
        If IsNothing(listViewControl) = True Then Exit Sub
        'Load columns
        For Each col As ColumnHeader In listViewControl.Columns
          col.Text = GetString(String.Format("{0}.{1}.Text", controlName, col.Name), col.Text)
        Next

      ElseIf control.GetType() Is GetType(ToolStrip) Or control.GetType().IsSubclassOf(GetType(ToolStrip)) Then
        ' ToolStrip, MenuStrip and ContextMenuStrip items all go through TranslateMenu with the
        ' current scope name.
        Dim toolStripControl As ToolStrip = DirectCast(control, ToolStrip)
        If IsNothing(toolStripControl) = True Then Exit Sub
        'Load items
        TranslateMenu(controlName, toolStripControl.Items)

      ElseIf control.GetType() Is GetType(MenuStrip) Or control.GetType().IsSubclassOf(GetType(MenuStrip)) Then
        Dim menuStripControl As MenuStrip = DirectCast(control, MenuStrip)
        If IsNothing(menuStripControl) = True Then Exit Sub
        'Load items
        TranslateMenu(controlName, menuStripControl.Items)

      ElseIf control.GetType() Is GetType(ContextMenuStrip) Or control.GetType().IsSubclassOf(GetType(ContextMenuStrip)) Then
        Dim contextMenuStripControl As ContextMenuStrip = DirectCast(control, ContextMenuStrip)
        If IsNothing(contextMenuStripControl) = True Then Exit Sub
        'Load items
        TranslateMenu(controlName, contextMenuStripControl.Items)

      ElseIf control.GetType() Is GetType(DPNavigationBar.NaviBand) Or control.GetType().IsSubclassOf(GetType(DPNavigationBar.NaviBand)) Then
        ' Only the band's own Text is translated here; its child controls are reached by the loop
        ' at the end.
        Dim naviBandControl As DPNavigationBar.NaviBand = DirectCast(control, DPNavigationBar.NaviBand)
        If IsNothing(naviBandControl) = True Then Exit Sub
        naviBandControl.Text = GetString(String.Format("{0}.{1}.Text", controlName, naviBandControl.Name), naviBandControl.Text)

      ElseIf control.GetType() Is GetType(DataGridView) Or control.GetType().IsSubclassOf(GetType(DataGridView)) Then
        Dim dataGridViewControl As DataGridView = DirectCast(control, DataGridView)
        If IsNothing(dataGridViewControl) = True Then Exit Sub
        'Load columns
        For Each col As DataGridViewColumn In dataGridViewControl.Columns
          ' Column headers use keys ending in .HeaderText, e.g. "MainForm.colValue.HeaderText".
          col.HeaderText = GetString(String.Format("{0}.{1}.HeaderText", controlName, col.Name), col.HeaderText)
        Next

        'Load context menu
        If IsNothing(dataGridViewControl.ContextMenuStrip) = False Then
          ' The grid's context menu items share the grid's scope name, so their keys leave out the
          ' grid's name, e.g. "MainForm.mnuCopy.Text".
          TranslateMenu(controlName, dataGridViewControl.ContextMenuStrip.Items)
        End If

      ElseIf control.GetType() Is GetType(CustomChart.CustomChart) Or control.GetType().IsSubclassOf(GetType(CustomChart.CustomChart)) Then
        Dim chartControl As CustomChart.CustomChart = DirectCast(control, CustomChart.CustomChart)
        If IsNothing(chartControl) = True Then Exit Sub
        'Load context menu
        If IsNothing(chartControl.ContextMenuStrip) = False Then
          ' Only the chart's context menu is translated; the chart itself has no text key.
          TranslateMenu(controlName, chartControl.ContextMenuStrip.Items)
        End If

      ElseIf control.GetType() Is GetType(TabControl) Or control.GetType().IsSubclassOf(GetType(TabControl)) Then
        Dim tabControlControl As TabControl = DirectCast(control, TabControl)
        If IsNothing(tabControlControl) = True Then Exit Sub
        'Load pages
        For i As Integer = 0 To tabControlControl.TabPages.Count - 1
          ' Pages are keyed by their own names. Controls on each page are reached by the recursion
          ' below, still under the enclosing scope name.
          tabControlControl.TabPages(i).Text = GetString(String.Format("{0}.{1}.Text", controlName, tabControlControl.TabPages(i).Name), tabControlControl.TabPages(i).Text)
        Next

      ElseIf control.GetType() Is GetType(Button) Or control.GetType().IsSubclassOf(GetType(Button)) Then
        Dim buttonControl As Button = DirectCast(control, Button)
        If IsNothing(buttonControl) = True Then Exit Sub
        buttonControl.Text = GetString(String.Format("{0}.{1}.Text", controlName, buttonControl.Name), buttonControl.Text)

      ElseIf control.GetType() Is GetType(Label) Or control.GetType().IsSubclassOf(GetType(Label)) Then
        Dim labelControl As Label = DirectCast(control, Label)
        If IsNothing(labelControl) = True Then Exit Sub
        labelControl.Text = GetString(String.Format("{0}.{1}.Text", controlName, labelControl.Name), labelControl.Text)

      ElseIf control.GetType() Is GetType(ComboBox) Or control.GetType().IsSubclassOf(GetType(ComboBox)) Then
        Dim comboBoxControl As ComboBox = DirectCast(control, ComboBox)
        If IsNothing(comboBoxControl) = True Then Exit Sub
        For i As Integer = 0 To comboBoxControl.Items.Count - 1
          ' Items are keyed by position: the first item of cboUnit on MainForm uses
          ' "MainForm.cboUnit(0)", so reordering items changes which translation each one gets.
          ' Every item is replaced by a String, and an item CStr cannot convert stops the loop
          ' with the error reported.
          comboBoxControl.Items(i) = GetString(String.Format("{0}.{1}({2})", controlName, comboBoxControl.Name, i), CStr(comboBoxControl.Items(i)))
        Next

      ElseIf control.GetType() Is GetType(GroupBox) Or control.GetType().IsSubclassOf(GetType(GroupBox)) Then
        Dim groupBoxControl As GroupBox = DirectCast(control, GroupBox)
        If IsNothing(groupBoxControl) = True Then Exit Sub
        groupBoxControl.Text = GetString(String.Format("{0}.{1}.Text", controlName, groupBoxControl.Name), groupBoxControl.Text)

      ElseIf control.GetType() Is GetType(CheckBox) Or control.GetType().IsSubclassOf(GetType(CheckBox)) Then
        Dim checkBoxControl As CheckBox = DirectCast(control, CheckBox)
        If IsNothing(checkBoxControl) = True Then Exit Sub
        checkBoxControl.Text = GetString(String.Format("{0}.{1}.Text", controlName, checkBoxControl.Name), checkBoxControl.Text)

      ElseIf control.GetType() Is GetType(RadioButton) Or control.GetType().IsSubclassOf(GetType(RadioButton)) Then
        Dim radioButtonControl As RadioButton = DirectCast(control, RadioButton)
        If IsNothing(radioButtonControl) = True Then Exit Sub
        radioButtonControl.Text = GetString(String.Format("{0}.{1}.Text", controlName, radioButtonControl.Name), radioButtonControl.Text)

      ElseIf control.GetType() Is GetType(UserControl) Or control.GetType().IsSubclassOf(GetType(UserControl)) Then
        Dim userControlControl As UserControl = DirectCast(control, UserControl)
        If IsNothing(userControlControl) = True Then Exit Sub
        ' A user control opens a new scope. Its own text is not translated, and its children are
        ' keyed by its Name instead of the outer scope.
        controlName = userControlControl.Name

      ElseIf control.GetType() Is GetType(Form) Or control.GetType().IsSubclassOf(GetType(Form)) Then
        Dim formControl As Form = DirectCast(control, Form)
        If IsNothing(formControl) = True Then Exit Sub
        ' The caption is keyed with the outer scope: TranslateControls("App", form) on a form
        ' named "MainForm" looks up "App.MainForm.Text".
        formControl.Text = GetString(String.Format("{0}.{1}.Text", controlName, formControl.Name), formControl.Text)
        ' From here on, children use the form's name, so a button btnOk inside it, even inside an
        ' unmatched Panel, looks up "MainForm.btnOk.Text".
        controlName = formControl.Name
      End If

      ' Every control that gets this far is descended into, matched or not, so children of group
      ' boxes, panels and tab pages are translated too.
      For Each c As Control In control.Controls
        Call TranslateControls(controlName, c)
      Next
    Catch ex As Exception
      ' An exception ends only this call. The remaining children of this control are skipped, but
      ' the caller's loop goes on with the next sibling.
      RaiseEvent InternalError(ex)
    End Try

  End Sub

  ''' <summary>
  ''' Translate menu
  ''' </summary>
  ''' <param name="controlName"></param>
  ''' <param name="container"></param>
  Public Sub TranslateMenu(ByVal controlName As String, ByVal container As ToolStripItemCollection)
    Try

      For Each it As ToolStripItem In container
        ' Keys are scope.itemName.Text, e.g. "MainForm.mnuFileOpen.Text"; an item with an empty
        ' Name uses "MainForm..Text".
        it.Text = GetString(String.Format("{0}.{1}.Text", controlName, it.Name), it.Text)
        ' The tooltip is overwritten with the translated text, replacing any tooltip set in the
        ' designer.
        it.ToolTipText = it.Text

        ' Descends into drop-downs with the same scope name, so nested items are keyed like
        ' top-level ones. The BaseType test matches the class itself or a class deriving from it
        ' directly; types further down the hierarchy are not descended.
        If it.GetType() Is GetType(ToolStripMenuItem) Or it.GetType().BaseType Is GetType(ToolStripMenuItem) Then
          TranslateMenu(controlName, DirectCast(it, ToolStripMenuItem).DropDownItems)
        ElseIf it.GetType() Is GetType(ToolStripDropDownButton) Or
            it.GetType().BaseType Is GetType(ToolStripDropDownButton) Then
          TranslateMenu(controlName, DirectCast(it, ToolStripDropDownButton).DropDownItems)
        End If

      Next
    Catch ex As Exception
      RaiseEvent InternalError(ex)
    End Try

  End Sub

  ''' <summary>
  ''' Get texts of control
  ''' </summary>
  Public Sub GetControlsText(ByVal controlName As String, ByVal control As Control, ByRef texts As List(Of String))

    Try

      ' Branches are checked in order, as in TranslateControls. Each appends a line
      ' "scope.name.Property=text" to texts, even when the text is empty.
      If control.GetType() Is GetType(ToolBar) Or control.GetType().IsSubclassOf(GetType(ToolBar)) Then
        Dim toolBarControl As ToolBar = DirectCast(control, ToolBar)
        If IsNothing(toolBarControl) = True Then Exit Sub
        'Load buttons
        For Each b As ToolBarButton In toolBarControl.Buttons
          ' Lines hold the current text, which is already translated if TranslateControls ran
          ' first, e.g. "MainForm.btnNew.ToolTipText=New".
          texts.Add(String.Format("{0}.{1}.ToolTipText={2}", controlName, b.Name, b.ToolTipText))
        Next

      ElseIf control.GetType() Is GetType(ListView) Or control.GetType().IsSubclassOf(GetType(ListView)) Then
        Dim listViewControl As ListView = DirectCast(control, ListView)
        If IsNothing(listViewControl) = True Then Exit Sub
        'Load columns
        For Each col As ColumnHeader In listViewControl.Columns
          texts.Add(String.Format("{0}.{1}.Text={2}", controlName, col.Name, col.Text))
        Next

      ElseIf control.GetType() Is GetType(ToolStrip) Or control.GetType().IsSubclassOf(GetType(ToolStrip)) Then
        Dim toolStripControl As ToolStrip = DirectCast(control, ToolStrip)
        If IsNothing(toolStripControl) = True Then Exit Sub
        'Load items
        GetMenuTexts(controlName, toolStripControl.Items, texts)

      ElseIf control.GetType() Is GetType(MenuStrip) Or control.GetType().IsSubclassOf(GetType(MenuStrip)) Then
        Dim menuStripControl As MenuStrip = DirectCast(control, MenuStrip)
        If IsNothing(menuStripControl) = True Then Exit Sub
        'Load items
        GetMenuTexts(controlName, menuStripControl.Items, texts)

      ElseIf control.GetType() Is GetType(ContextMenuStrip) Or control.GetType().IsSubclassOf(GetType(ContextMenuStrip)) Then
        Dim contextMenuStripControl As ContextMenuStrip = DirectCast(control, ContextMenuStrip)
        If IsNothing(contextMenuStripControl) = True Then Exit Sub
        'Load items
        GetMenuTexts(controlName, contextMenuStripControl.Items, texts)

      ElseIf control.GetType() Is GetType(DPNavigationBar.NaviBand) Or control.GetType().IsSubclassOf(GetType(DPNavigationBar.NaviBand)) Then
        Dim naviBandControl As DPNavigationBar.NaviBand = DirectCast(control, DPNavigationBar.NaviBand)
        If IsNothing(naviBandControl) = True Then Exit Sub
        texts.Add(String.Format("{0}.{1}.Text={2}", controlName, naviBandControl.Name, naviBandControl.Text))

      ElseIf control.GetType() Is GetType(DataGridView) Or control.GetType().IsSubclassOf(GetType(DataGridView)) Then
        Dim dataGridViewControl As DataGridView = DirectCast(control, DataGridView)
        If IsNothing(dataGridViewControl) = True Then Exit Sub
        'Load columns
        For Each col As DataGridViewColumn In dataGridViewControl.Columns
          texts.Add(String.Format("{0}.{1}.HeaderText={2}", controlName, col.Name, col.HeaderText))
        Next

      ElseIf control.GetType() Is GetType(TabControl) Or control.GetType().IsSubclassOf(GetType(TabControl)) Then
        Dim tabControlControl As TabControl = DirectCast(control, TabControl)
        If IsNothing(tabControlControl) = True Then Exit Sub
        'Load tabs
        For Each tabPage As TabPage In tabControlControl.TabPages
          texts.Add(String.Format("{0}.{1}.Text={2}", controlName, tabPage.Name, tabPage.Text))
        Next

      ElseIf control.GetType() Is GetType(ComboBox) Or control.GetType().IsSubclassOf(GetType(ComboBox)) Then
        Dim comboBoxControl As ComboBox = DirectCast(control, ComboBox)
        If IsNothing(comboBoxControl) = True Then Exit Sub
        'Load items
        For i As Integer = 0 To comboBoxControl.Items.Count - 1
          ' Combo items are listed by index in the same key shape TranslateControls looks up, e.g.
          ' "MainForm.cboUnit(0)=mm".
          texts.Add(String.Format("{0}.{1}({2})={3}", controlName, comboBoxControl.Name, i, comboBoxControl.Items(i)))
        Next

      ElseIf control.GetType() Is GetType(GroupBox) Or control.GetType().IsSubclassOf(GetType(GroupBox)) Then
        Dim groupBoxControl As GroupBox = DirectCast(control, GroupBox)
        If IsNothing(groupBoxControl) = True Then Exit Sub
        texts.Add(String.Format("{0}.{1}.Text={2}", controlName, groupBoxControl.Name, groupBoxControl.Text))

      ElseIf control.GetType() Is GetType(CheckBox) Or control.GetType().IsSubclassOf(GetType(CheckBox)) Then
        Dim checkBoxControl As CheckBox = DirectCast(control, CheckBox)
        If IsNothing(checkBoxControl) = True Then Exit Sub
        texts.Add(String.Format("{0}.{1}.Text={2}", controlName, checkBoxControl.Name, checkBoxControl.Text))

      ElseIf control.GetType() Is GetType(RadioButton) Or control.GetType().IsSubclassOf(GetType(RadioButton)) Then
        Dim radioButtonControl As RadioButton = DirectCast(control, RadioButton)
        If IsNothing(radioButtonControl) = True Then Exit Sub
        texts.Add(String.Format("{0}.{1}.Text={2}", controlName, radioButtonControl.Name, radioButtonControl.Text))

      ElseIf control.GetType() Is GetType(Button) Or control.GetType().IsSubclassOf(GetType(Button)) Then
        Dim buttonControl As Button = DirectCast(control, Button)
        If IsNothing(buttonControl) = True Then Exit Sub
        texts.Add(String.Format("{0}.{1}.Text={2}", controlName, buttonControl.Name, buttonControl.Text))

      ElseIf control.GetType() Is GetType(Label) Or control.GetType().IsSubclassOf(GetType(Label)) Then
        Dim labelControl As Label = DirectCast(control, Label)
        If IsNothing(labelControl) = True Then Exit Sub
        texts.Add(String.Format("{0}.{1}.Text={2}", controlName, labelControl.Name, labelControl.Text))

      ElseIf control.GetType() Is GetType(UserControl) Or control.GetType().IsSubclassOf(GetType(UserControl)) Then
        Dim userControlControl As UserControl = DirectCast(control, UserControl)
        If IsNothing(userControlControl) = True Then Exit Sub
        ' The scope changes exactly as in TranslateControls, so collected keys match the keys
        ' looked up there.
        controlName = userControlControl.Name

      ElseIf control.GetType() Is GetType(Form) Or control.GetType().IsSubclassOf(GetType(Form)) Then
        Dim formControl As Form = DirectCast(control, Form)
        If IsNothing(formControl) = True Then Exit Sub
        texts.Add(String.Format("{0}.{1}.Text={2}", controlName, formControl.Name, formControl.Text))
        controlName = formControl.Name
      End If

      ' Each control is descended into with the same list, so lines come out parent first, in
      ' Controls order.
      For Each c As Control In control.Controls
        Call GetControlsText(controlName, c, texts)
      Next
    Catch ex As Exception
      RaiseEvent InternalError(ex)
    End Try

  End Sub

  ''' <summary>
  ''' Collects menu item texts, but also applies translations and tooltips the way TranslateMenu
  ''' does, so GetControlsText changes menu texts on screen.
  ''' </summary>
  Private Sub GetMenuTexts(ByVal controlName As String, ByVal container As ToolStripItemCollection,
                           ByRef texts As List(Of String))
    Try
      For Each it As ToolStripItem In container
        ' Items with empty text, such as unlabeled separators, are not listed.
        If it.Text <> String.Empty Then texts.Add(String.Format("{0}.{1}.Text={2}", controlName, it.Name, it.Text))
        ' Translation runs after the line is recorded, so the list keeps the text from before
        ' translation while the item shows the translated one.
        it.Text = GetString(String.Format("{0}.{1}.Text", controlName, it.Name), it.Text)
        it.ToolTipText = it.Text

        ' Descends with the same scope and the same one-level subclass test as TranslateMenu.
        If it.GetType() Is GetType(ToolStripMenuItem) Or it.GetType().BaseType Is GetType(ToolStripMenuItem) Then
          GetMenuTexts(controlName, DirectCast(it, ToolStripMenuItem).DropDownItems, texts)
        ElseIf it.GetType() Is GetType(ToolStripDropDownButton) Or
            it.GetType().BaseType Is GetType(ToolStripDropDownButton) Then
          GetMenuTexts(controlName, DirectCast(it, ToolStripDropDownButton).DropDownItems, texts)
        End If

      Next
    Catch ex As Exception
      RaiseEvent InternalError(ex)
    End Try

  End Sub

#End Region

End Class
End Namespace
