Partial Class FormCirDownC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each field here is Friend WithEvents, so code elsewhere in the same assembly can reach the
    ''' control, and any method of this class whose Handles clause names the field is attached to
    ''' the events of whatever object the field currently holds, moving with it on reassignment.
    ''' </summary>
    Friend WithEvents txtZFchange As System.Windows.Forms.TextBox
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents btnZadd As System.Windows.Forms.Button
    Friend WithEvents TxtZadd As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents btnInsert As System.Windows.Forms.Button
    Friend WithEvents btnEditC As System.Windows.Forms.Button
    Friend WithEvents btnEditF As System.Windows.Forms.Button
    Friend WithEvents BtnTimeA As System.Windows.Forms.Button
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    ''' <summary>
    ''' Although this is a dialog component rather than a visible control, it takes part in Handles
    ''' wiring the same way as the buttons and text boxes around it.
    ''' </summary>
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents BtnSet As System.Windows.Forms.Button
    Friend WithEvents RbnDeepNo As System.Windows.Forms.RadioButton
    Friend WithEvents RbnDeepYes As System.Windows.Forms.RadioButton
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents btnLowWrite As System.Windows.Forms.Button
    Friend WithEvents btnXmirr As System.Windows.Forms.Button
    Friend WithEvents btnYmirr As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnEditC2 As System.Windows.Forms.Button
    Friend WithEvents txtFile3 As System.Windows.Forms.TextBox
    Friend WithEvents txtUp3 As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents btnKakunin2 As System.Windows.Forms.Button
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtCorner As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Radio buttons exclude one another only among siblings of the same parent container, so which
    ''' ones toggle together depends on their parents, not on the order of these declarations.
    ''' </summary>
    Friend WithEvents rbnInNo As System.Windows.Forms.RadioButton
    Friend WithEvents rbnInYes As System.Windows.Forms.RadioButton
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents txtInCircle As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    ''' <summary>
    ''' The column fields are WithEvents as well, so a handler that names one of them in a Handles
    ''' clause follows that column object if the field is reassigned.
    ''' </summary>
    Friend WithEvents X As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Y As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Z As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents D As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents H As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
