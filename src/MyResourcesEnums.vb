' Names the image and icon resources, with each member's Description attribute holding the
' matching file name.
Imports System.ComponentModel

Friend Enum MyResourcesImages
    <Description("white.jpg")> white
    <Description("logo_pq_splash.png")> LogoGalmelioSplash
    <Description("logo_galmelio.png")> logoGalmelio
End Enum

Friend Enum MyResourcesIcons
    <Description("bt_ativar.png")> ativar
    <Description("bt_previsualizar.png")> previsualizar
    <Description("trash.png")> delete
    <Description("trashNovo.png")> deleteNovo
End Enum
