Partial Class Form_OPERACIE_ZAPICH
    Inherits System.Windows.Forms.Form

    Friend WithEvents NumericUpDown_kolme_priblizenie_vybeh As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_dlzka_vybehu As System.Windows.Forms.NumericUpDown                     ' dlzka pohybu pred koncovou polohou
    Friend WithEvents NumericUpDown_uhol_vybehu As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_vybeh_R As System.Windows.Forms.NumericUpDown                           ' radius na vybehu
    Friend WithEvents Label_vybeh_kolme_piblizenie As System.Windows.Forms.Label
    Friend WithEvents Label_vybeh_dlzka_usecky As System.Windows.Forms.Label                                ' dlzka pohybu pred koncovou polohou
    Friend WithEvents Label_vybeh_uhol As System.Windows.Forms.Label
    Friend WithEvents Label_vybeh_R As System.Windows.Forms.Label
    Friend WithEvents Label_nabeh As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_kolme_priblizenie_nabeh As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_dlzka_nabehu As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_uhol_nabehu As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_nabeh_R As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_nabeh_kolme_priblizenie As System.Windows.Forms.Label
    Friend WithEvents Label_nabeh_dlzka_usecky As System.Windows.Forms.Label
    Friend WithEvents Label_nabeh_uhol As System.Windows.Forms.Label
    Friend WithEvents Label_nabeh_R As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents NumericUpDown_minimany_r_vo_vnutry_rohu As System.Windows.Forms.NumericUpDown         ' polomer je v prierezy rohu
    Friend WithEvents Label_minimalne_r_v_rohu As System.Windows.Forms.Label
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox_typ_kratkeho_prejazdu As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_kratky_prejazd_rychloposuvom As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_kratky_prejazd_pracovnym_posuvom As System.Windows.Forms.RadioButton
    Friend WithEvents NumericUpDown_kratky_prejazd As System.Windows.Forms.NumericUpDown                    ' prehladka medzi prejazdmi ktora sa nemusi rovnat odsadeniu steny
    Friend WithEvents Label_kratky_prejazd_do_vzdialenosti As System.Windows.Forms.Label
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents Button_ZRUSIT As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel

    Friend WithEvents NumericUpDown_pridavok_dolny As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_pridavok_dolny As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_pridavok_horny As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_pridavok_horny As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_sirka_drazky As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_vzdialenost_od_odmeriavaciej As System.Windows.Forms.NumericUpDown      ' od ako vysoko sa drazkuje
    Friend WithEvents Label_sirka_drazky As System.Windows.Forms.Label
    Friend WithEvents Label_vzialenost_od_odmeiavaciej As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label_hlbka_zaberu As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_ubytok_na_zaber As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_cielova_z As System.Windows.Forms.Label                                         ' hlbka na odfrezovanie v zapich funkcii
    Friend WithEvents NumericUpDown_cielova_hlbka As System.Windows.Forms.NumericUpDown
End Class
