' Holds the main form's menu commands, font pickers, style choices, document tab host and status
' labels as fields of one partial class built on the DotNetBar Office 2007 form. Each field is
' Friend WithEvents, so code anywhere in the assembly can reach it, and methods with Handles
' clauses on these fields get their events.
Partial Public Class frm_main
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new item to one moves its Handles-based
    ''' handlers from the old item to the new one, and assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents _fileNewMenuItem As DevComponents.DotNetBar.ButtonItem

    Friend WithEvents _fileProjectMenuItem As DevComponents.DotNetBar.ButtonItem

    Friend WithEvents _fileOpenMenuItem As DevComponents.DotNetBar.ButtonItem

    Friend WithEvents _insertMenu As DevComponents.DotNetBar.ButtonItem

    Friend WithEvents _insertDoctypeMenu As DevComponents.DotNetBar.ButtonItem

    ''' <summary>
    ''' The eight insert doctype fields from here on each have an edit-side counterpart for the same
    ''' HTML or XHTML variant.
    ''' </summary>
    Friend WithEvents _insertDoctypeHtml5MenuItem As DevComponents.DotNetBar.ButtonItem

    Friend WithEvents _insertDoctype401FrameMenuItem As DevComponents.DotNetBar.ButtonItem

    Friend WithEvents _insertDoctype401StrictMenuItem As DevComponents.DotNetBar.ButtonItem

    Friend WithEvents _insertDoctype401TransMenuItem As DevComponents.DotNetBar.ButtonItem

    Friend WithEvents _insertDoctypeXhtmlFrameMenuItem As DevComponents.DotNetBar.ButtonItem

    Friend WithEvents _insertDoctypeXhtmlStrictMenuItem As DevComponents.DotNetBar.ButtonItem

    Friend WithEvents _insertDoctypeXhtmlTransMenuItem As DevComponents.DotNetBar.ButtonItem

    Friend WithEvents _insertDoctypeXhtml11MenuItem As DevComponents.DotNetBar.ButtonItem

    Friend WithEvents _insertLoremMenuItem As DevComponents.DotNetBar.ButtonItem

    Friend WithEvents _editMenu As DevComponents.DotNetBar.ButtonItem

    Friend WithEvents _editDoctypeMenu As DevComponents.DotNetBar.ButtonItem

    Friend WithEvents _editDoctypeHtml5MenuItem As DevComponents.DotNetBar.ButtonItem

    Friend WithEvents _editDoctype401FrameMenuItem As DevComponents.DotNetBar.ButtonItem

    Friend WithEvents _editDoctype401StrictMenuItem As DevComponents.DotNetBar.ButtonItem

    Friend WithEvents _editDoctype401TransMenuItem As DevComponents.DotNetBar.ButtonItem

    ''' <summary>
    ''' These edit-side XHTML fields leave Doctype out of their names, so a search on the
    ''' _editDoctype prefix finds only four of the eight edit doctype items.
    ''' </summary>
    Friend WithEvents _editXhtmlFrameMenuItem As DevComponents.DotNetBar.ButtonItem

    Friend WithEvents _editXhtmlStrictMenuItem As DevComponents.DotNetBar.ButtonItem

    Friend WithEvents _editXhtmlTransMenuItem As DevComponents.DotNetBar.ButtonItem

    Friend WithEvents _editXhtml11MenuItem As DevComponents.DotNetBar.ButtonItem

    Friend WithEvents _editTemplateMenu As DevComponents.DotNetBar.ButtonItem

    Friend WithEvents _editCssTemplateMenuItem As DevComponents.DotNetBar.ButtonItem

    Friend WithEvents _editLoremTemplateMenuItem As DevComponents.DotNetBar.ButtonItem

    Friend WithEvents _windowMenu As DevComponents.DotNetBar.ButtonItem

    Friend WithEvents _windowColorManagerMenuItem As DevComponents.DotNetBar.ButtonItem

    Friend WithEvents _windowProjectManagerMenuItem As DevComponents.DotNetBar.ButtonItem

    ''' <summary>
    ''' Both font pickers are ComboBoxItem rather than ButtonItem, so handlers attached to them use
    ''' the combo item's own events.
    ''' </summary>
    Friend WithEvents _fontComboBox As DevComponents.DotNetBar.ComboBoxItem

    Friend WithEvents _fontSizeComboBox As DevComponents.DotNetBar.ComboBoxItem

    Friend WithEvents _styleMenu As DevComponents.DotNetBar.ButtonItem

    Friend WithEvents _styleBlackMenuItem As DevComponents.DotNetBar.ButtonItem

    Friend WithEvents _styleBlueMenuItem As DevComponents.DotNetBar.ButtonItem

    Friend WithEvents _styleSilverMenuItem As DevComponents.DotNetBar.ButtonItem

    Friend WithEvents _styleVistaMenuItem As DevComponents.DotNetBar.ButtonItem

    Friend WithEvents _styleWin7MenuItem As DevComponents.DotNetBar.ButtonItem

    ''' <summary>
    ''' Unlike the other fields, which hold DotNetBar items, this one holds a control, the
    ''' SuperTabControl that hosts document tabs.
    ''' </summary>
    Friend WithEvents _documentTabControl As DevComponents.DotNetBar.SuperTabControl

    Friend WithEvents _fileMenu As DevComponents.DotNetBar.ButtonItem

    ''' <summary>
    ''' Both status fields are LabelItem objects, so code shows status by setting their Text.
    ''' </summary>
    Friend WithEvents _doctypeStatusLabel As DevComponents.DotNetBar.LabelItem

    Friend WithEvents _editorLineStatusLabel As DevComponents.DotNetBar.LabelItem

End Class
