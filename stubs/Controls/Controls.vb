' Stand-ins for third-party WinForms controls that can't be had here (PowerPacks shapes, ColorPicker,
' FontPicker, gListView): small working controls with the members the program uses (stubs/README.md).
