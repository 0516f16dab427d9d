''' <summary>
''' Holds process-wide state through two shared structure fields: one groups the main MDI form, a
''' background colour, a text-box check flag and several helper objects, and the other holds two
''' button colours. Nothing here creates these values, so they must be assigned before use. Because
''' structures are value types, copying frmModProp into a local and changing the copy leaves the
''' shared field unchanged.
''' </summary>
Public Class frmModulePropertiesClass

    Structure frmModul_Properties
        Dim frmMainMDI As frm_MainMDI
        Dim GlobalBackroundColor As System.Drawing.Color

        Dim VM_TreeVerwaltenObj As VMTreeVerwalten.VM_TreeVerwaltenClass
        Dim VM_InitialisierenObj As StatikVerbindungsmittelAllgemein.VerbindungsmittelInitialisieren

        Dim TextBoxVerwaltungObj As SteuerelementeVerwalten.TextBoxVerwaltung
        Dim CheckCurrentTextBox As Boolean
        Dim ComboBoxVerwaltenObj As SteuerelementeVerwalten.ComboBoxVerwalten

        Dim MaterialVerwObj As MaterialVerwalten.MaterialVerwaltenClass

        Dim Statik_DIN1052_Abs7_1_2_Tab4_Obj As StatikDIN1052.Statik_DIN1052_Abs7_1_2_Tab4
        Dim LastfallKombinationObj As LastfallKombination.LastfallKombinationClass

        Dim Statik_DIN_AnhangF_Obj As Statik_DIN.Statik_DIN_AnhangF
    End Structure
    Structure frmModul_ButtonColors
        Dim MovingButtonColor As System.Drawing.Color
        Dim ActivatedButtonColor As System.Drawing.Color
    End Structure

    Public Shared frmModProp As frmModul_Properties
    Public Shared ButtonColors As frmModul_ButtonColors

End Class
