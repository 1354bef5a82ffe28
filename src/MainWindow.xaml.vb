' Builds a WPF 3D view of colored solids from table rows and lets the user orbit, pan and zoom the
' camera around them. Each row gives four floor corners, a bottom and a top height, and a color
' name. On load the table is defined, filled and then turned into meshes, in that order, because
' rows are added by column position and read back by column name. The scale fields, the pan
' offsets PiX and PiY and the last mouse point Origen are shared by the scene builder and the
' mouse, wheel and slider handlers, which all place the camera with the same formula. Resizing the
' window rebuilds the meshes and recomputes scale and pan, dropping any zoom or pan the user
' applied.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Input
Imports System.Windows.Media
Imports System.Windows.Media.Media3D
Imports System.Math
Imports System.Data

''' <summary>
''' Interaction logic for MainWindow.xaml
''' </summary>
Partial Public Class MainWindow
    ''' <summary>
    ''' Used only to turn the slider's degrees into radians for Sin and Cos.
    ''' </summary>
    Const Pi As Double = 3.14159265358979

    ''' <summary>
    ''' Holds one row per solid; its columns must exist before DefinirEstructura adds rows or
    ''' IniciarVista reads them.
    ''' </summary>
    Dim DataTable1 As DataTable
    ''' <summary>
    ''' Scratch row reused by both loops in IniciarVista; it carries nothing between calls.
    ''' </summary>
    Dim DataRow1 As DataRow
    ''' <summary>
    ''' After IniciarVista, each holds half the largest coordinate on its axis and is subtracted
    ''' from every point to center the scene. EscalaX also sets the camera distance (EscalaX times
    ''' 3.5) and the drag step, and the mouse wheel scales it in place.
    ''' </summary>
    Dim EscalaX As Double, EscalaY As Double, EscalaZ As Double
    ''' <summary>
    ''' Pan offsets for the camera's X and Y; each camera update aims horizontally at the point
    ''' (PiX, PiY, 0). IniciarVista sets both back to zero.
    ''' </summary>
    Dim PiX As Double, PiY As Double
    ''' <summary>
    ''' Indexed by row number, so rows beyond index 50 have no slot.
    ''' </summary>
    Dim Forma(50) As GeometryModel3D
    ''' <summary>
    ''' A new mesh is created for each row and handed to that row's model, so this field only refers
    ''' to the last one built.
    ''' </summary>
    Dim Paredes As MeshGeometry3D
    ''' <summary>
    ''' Last mouse position relative to MiGrid; a drag moves the camera by the distance from this
    ''' point and then resets it, so each move event applies only the change since the previous one.
    ''' </summary>
    Dim Origen As Point

    ''' <summary>
    ''' Columns first, then rows, then the geometry and camera built from them; a later step fails
    ''' if an earlier one has not run.
    ''' </summary>
    Private Sub MainWindow_Loaded(sender As Object, e As RoutedEventArgs) Handles Me.Loaded
        DefinirTabla()
        DefinirEstructura()
        IniciarVista()
    End Sub

    ''' <summary>
    ''' Columns are added in the order the positional Rows.Add calls rely on: ID, four X values,
    ''' four Y values, two heights and the color name.
    ''' </summary>
    Sub DefinirTabla()
        DataTable1 = New DataTable

        DataTable1.Columns.Add(New DataColumn("ID", Type.GetType("System.Int32")))

        ' The four floor corners P1 to P4; the wall triangles below join P1-P3, P2-P4, P3-P4 and
        ' P1-P2, so P1 and P4 are opposite corners.
        DataTable1.Columns.Add(New DataColumn("P1X", Type.GetType("System.Int32")))
        DataTable1.Columns.Add(New DataColumn("P2X", Type.GetType("System.Int32")))
        DataTable1.Columns.Add(New DataColumn("P3X", Type.GetType("System.Int32")))
        DataTable1.Columns.Add(New DataColumn("P4X", Type.GetType("System.Int32")))

        DataTable1.Columns.Add(New DataColumn("P1Y", Type.GetType("System.Int32")))
        DataTable1.Columns.Add(New DataColumn("P2Y", Type.GetType("System.Int32")))
        DataTable1.Columns.Add(New DataColumn("P3Y", Type.GetType("System.Int32")))
        DataTable1.Columns.Add(New DataColumn("P4Y", Type.GetType("System.Int32")))

        ' The two heights the walls run between; the sample rows give the lower one in P1Z and the
        ' upper in P2Z.
        DataTable1.Columns.Add(New DataColumn("P1Z", Type.GetType("System.Int32")))
        DataTable1.Columns.Add(New DataColumn("P2Z", Type.GetType("System.Int32")))

        ' Read by StringToColor; a name it does not list gives a transparent material.
        DataTable1.Columns.Add(New DataColumn("Color", Type.GetType("System.String")))
    End Sub

    Sub DefinirEstructura()
        ' Values follow column order, so row 1 is a box with corners (0,30), (0,20), (30,30) and
        ' (30,20), from height 0 to 15, in blue.
        DataTable1.Rows.Add(1, 0, 0, 30, 30, 30, 20, 30, 20, 0, 15, "Blue")
        ' Row 2 has corners (5,10), (10,0), (25,10) and (20,0), a trapezoid outline, from height 0
        ' to 10, in red.
        DataTable1.Rows.Add(2, 5, 10, 25, 20, 10, 0, 10, 0, 0, 10, "Red")
    End Sub

    ''' <summary>
    ''' Rebuilds the whole scene: finds the scale, resets the pan, places the camera and replaces
    ''' every model in GrupoHabitaciones. Clearing the group first lets it run again on each resize.
    ''' </summary>
    Sub IniciarVista()
        ' The maxima start at zero, so negative coordinates never lower them, and an empty table
        ' leaves all three at zero, putting the camera on the point it looks at.
        EscalaX = 0
        EscalaY = 0
        EscalaZ = 0
        For ND = 0 To DataTable1.Rows.Count - 1
            DataRow1 = DataTable1.Rows(ND)
            ' Item returns Object, so these comparisons and assignments convert the stored
            ' integers at run time. For the sample rows the maxima are X 30, Y 30 and Z 15.
            If DataRow1.Item("P1X") > EscalaX Then EscalaX = DataRow1.Item("P1X")
            If DataRow1.Item("P2X") > EscalaX Then EscalaX = DataRow1.Item("P2X")
            If DataRow1.Item("P3X") > EscalaX Then EscalaX = DataRow1.Item("P3X")
            If DataRow1.Item("P4X") > EscalaX Then EscalaX = DataRow1.Item("P4X")

            If DataRow1.Item("P1Y") > EscalaY Then EscalaY = DataRow1.Item("P1Y")
            If DataRow1.Item("P2Y") > EscalaY Then EscalaY = DataRow1.Item("P2Y")
            If DataRow1.Item("P3Y") > EscalaY Then EscalaY = DataRow1.Item("P3Y")
            If DataRow1.Item("P4Y") > EscalaY Then EscalaY = DataRow1.Item("P4Y")

            If DataRow1.Item("P1Z") > EscalaZ Then EscalaZ = DataRow1.Item("P1Z")
            If DataRow1.Item("P2Z") > EscalaZ Then EscalaZ = DataRow1.Item("P2Z")
        Next

        ' Halving gives the center offsets: with the sample rows EscalaX and EscalaY become 15 and
        ' EscalaZ 7.5, so X and Y run from -15 to 15 and heights from -7.5 to 7.5.
        EscalaX /= 2
        EscalaY /= 2
        EscalaZ /= 2

        ' Every rebuild, including one caused by a resize, aims the camera back at the origin.
        PiX = 0
        PiY = 0
        ' The distance is 3.5 times half the largest X, so EscalaX 15 puts the camera at Z 52.5
        ' with the slider at its start of 180. The slider's formula keeps its angle on a rebuild.
        Slider1_ValueChanged(Nothing, Nothing)

        ' Clearing first keeps a rebuild from adding a second copy of every solid.
        GrupoHabitaciones.Children.Clear()
        For ND = 0 To DataTable1.Rows.Count - 1
            DataRow1 = DataTable1.Rows(ND)
            ' Subtracting the half maxima centers the scene on the origin; row 1's P1X of 0
            ' becomes -15.
            Dim P1X As Double = DataRow1.Item("P1X") - EscalaX
            Dim P2X As Double = DataRow1.Item("P2X") - EscalaX
            Dim P3X As Double = DataRow1.Item("P3X") - EscalaX
            Dim P4X As Double = DataRow1.Item("P4X") - EscalaX
            ' Table Y becomes the depth axis below and is negated, so larger values end up at more
            ' negative Z; row 1's P1Y of 30 becomes -15 and its P2Y of 20 becomes -5.
            Dim P1Y As Double = -(DataRow1.Item("P1Y") - EscalaY)
            Dim P2Y As Double = -(DataRow1.Item("P2Y") - EscalaY)
            Dim P3Y As Double = -(DataRow1.Item("P3Y") - EscalaY)
            Dim P4Y As Double = -(DataRow1.Item("P4Y") - EscalaY)
            ' Heights are centered but not negated; they become the vertical 3D axis below.
            Dim P1Z As Double = DataRow1.Item("P1Z") - EscalaZ
            Dim P2Z As Double = DataRow1.Item("P2Z") - EscalaZ
            ' When P1 lies right of P3 and P2's flipped Y is below P1's, the X values of P1 and P3
            ' and of P2 and P4 are exchanged while the Y values stay put. For row 1, P1X is -15
            ' and P3X is 15, so nothing is swapped.
            If P1X > P3X And P2Y < P1Y Then
                Dim Temp1 As Double = P1X
                P1X = P3X
                P3X = Temp1
                Temp1 = P2X
                P2X = P4X
                P4X = Temp1
            End If

            ' Each rebuild replaces the model at this index; earlier ones leave the scene through
            ' the Clear above.
            Forma(ND) = New GeometryModel3D
            Paredes = New MeshGeometry3D

            ' Indices 0 to 35 take the 36 positions below three at a time, giving 12 triangles
            ' with no shared vertices, so the positions must stay exactly 36 long and in triangle
            ' order.
            For N1 = 0 To 35
                Paredes.TriangleIndices.Add(N1)
            Next
            ' Each point is (X, height, Y): table heights become the vertical axis and table Y
            ' becomes depth. This triangle and the next form the wall between P1 and P3, with P2Z
            ' as top and P1Z as bottom.
            Paredes.Positions.Add(New Point3D(P1X, P2Z, P1Y))
            Paredes.Positions.Add(New Point3D(P1X, P1Z, P1Y))
            Paredes.Positions.Add(New Point3D(P3X, P2Z, P3Y))

            Paredes.Positions.Add(New Point3D(P3X, P2Z, P3Y))
            Paredes.Positions.Add(New Point3D(P1X, P1Z, P1Y))
            Paredes.Positions.Add(New Point3D(P3X, P1Z, P3Y))

            ' This triangle and the next, which starts at the second P4 top point, form the wall
            ' between P2 and P4.
            Paredes.Positions.Add(New Point3D(P2X, P1Z, P2Y))
            Paredes.Positions.Add(New Point3D(P2X, P2Z, P2Y))

            Paredes.Positions.Add(New Point3D(P4X, P2Z, P4Y))
            Paredes.Positions.Add(New Point3D(P4X, P2Z, P4Y))
            Paredes.Positions.Add(New Point3D(P4X, P1Z, P4Y))
            Paredes.Positions.Add(New Point3D(P2X, P1Z, P2Y))
            ' These two triangles form the wall between P4 and P3.
            Paredes.Positions.Add(New Point3D(P4X, P1Z, P4Y))
            Paredes.Positions.Add(New Point3D(P4X, P2Z, P4Y))

            Paredes.Positions.Add(New Point3D(P3X, P2Z, P3Y))
            Paredes.Positions.Add(New Point3D(P3X, P2Z, P3Y))
            Paredes.Positions.Add(New Point3D(P3X, P1Z, P3Y))
            Paredes.Positions.Add(New Point3D(P4X, P1Z, P4Y))

            ' These two triangles form the wall between P2 and P1.
            Paredes.Positions.Add(New Point3D(P2X, P2Z, P2Y))
            Paredes.Positions.Add(New Point3D(P2X, P1Z, P2Y))

            Paredes.Positions.Add(New Point3D(P1X, P2Z, P1Y))
            Paredes.Positions.Add(New Point3D(P1X, P1Z, P1Y))
            Paredes.Positions.Add(New Point3D(P1X, P2Z, P1Y))
            Paredes.Positions.Add(New Point3D(P2X, P1Z, P2Y))
            ' Top face at height P2Z, split along the P1-P4 diagonal into P1-P3-P4 and P4-P2-P1.
            Paredes.Positions.Add(New Point3D(P1X, P2Z, P1Y))
            Paredes.Positions.Add(New Point3D(P3X, P2Z, P3Y))
            Paredes.Positions.Add(New Point3D(P4X, P2Z, P4Y))
            Paredes.Positions.Add(New Point3D(P4X, P2Z, P4Y))
            Paredes.Positions.Add(New Point3D(P2X, P2Z, P2Y))
            Paredes.Positions.Add(New Point3D(P1X, P2Z, P1Y))
            ' Bottom face at height P1Z, split along the P2-P3 diagonal into P2-P4-P3 and
            ' P3-P1-P2.
            Paredes.Positions.Add(New Point3D(P2X, P1Z, P2Y))
            Paredes.Positions.Add(New Point3D(P4X, P1Z, P4Y))
            Paredes.Positions.Add(New Point3D(P3X, P1Z, P3Y))
            Paredes.Positions.Add(New Point3D(P3X, P1Z, P3Y))
            Paredes.Positions.Add(New Point3D(P1X, P1Z, P1Y))
            Paredes.Positions.Add(New Point3D(P2X, P1Z, P2Y))
            Forma(ND).Geometry = Paredes
            ' Only the front Material is set, so each triangle shows only from the side where its
            ' three points run counter-clockwise; the point order inside each triple decides which
            ' faces are seen.
            Forma(ND).Material = New DiffuseMaterial(New SolidColorBrush(StringToColor(DataRow1.Item("Color"))))
            GrupoHabitaciones.Children.Add(Forma(ND))
        Next
    End Sub

    ''' <summary>
    ''' Records the drag start that MouseMove measures its first step from.
    ''' </summary>
    Private Sub Vista3D_MouseDown(sender As Object, e As MouseButtonEventArgs) Handles Vista3D.MouseDown
        Origen = Mouse.GetPosition(MiGrid)
    End Sub

    ''' <summary>
    ''' While the left button is held, turns mouse travel since Origen into a pan and moves the
    ''' camera, keeping the slider's angle and the current distance.
    ''' </summary>
    Private Sub Vista3D_MouseMove(sender As Object, e As MouseEventArgs) Handles Vista3D.MouseMove
        If Mouse.LeftButton = MouseButtonState.Pressed Then
            ' Sizes are rounded to whole pixels and turn pixel travel into a fraction of the view.
            Dim w As Integer = MiGrid.ActualWidth
            Dim H As Integer = MiGrid.ActualHeight
            Dim Angulo As Double = Slider1.Value
            Angulo = Angulo / 180 * Pi
            ' Dragging down gives a positive fraction, which raises PiY: with H 400, a 40 pixel
            ' drag and EscalaX 15 adds 0.1 times 52.5, or 5.25.
            Dim Pixeles As Integer = Mouse.GetPosition(MiGrid).Y - Origen.Y
            Dim Fraccion As Double = Pixeles / H
            PiY += Fraccion * EscalaX * 3.5
            ' Taken as start minus current, so dragging left is positive.
            Pixeles = Origen.X - Mouse.GetPosition(MiGrid).X
            Fraccion = Pixeles / w
            ' Only X is panned, scaled by the cosine of the view angle: at 180 degrees a leftward
            ' drag of a tenth of the width with EscalaX 15 adds 5.25 to PiX, while near 90 degrees
            ' the cosine is near zero and horizontal drags barely move the camera.
            PiX -= Cos(Angulo) * Fraccion * EscalaX * 3.5
            Dim NuevaP As Point3D = New Point3D
            ' Same placement as in Slider1_ValueChanged, but the look direction is left as the
            ' slider last set it.
            NuevaP.X = -Sin(Angulo) * EscalaX * 3.5 + PiX
            NuevaP.Y = PiY
            NuevaP.Z = -Cos(Angulo) * EscalaX * 3.5
            Camara.Position = NuevaP
            ' Resetting the origin makes the next event measure only new travel.
            Origen = Mouse.GetPosition(MiGrid)
        End If
    End Sub

    ''' <summary>
    ''' Handled on the window, so the wheel zooms wherever the pointer is.
    ''' </summary>
    Private Sub Me_MouseWheel(sender As Object, e As MouseWheelEventArgs) Handles Me.MouseWheel
        ' A notch of 120 multiplies EscalaX by 1.05 forward or 0.95 back: 15 becomes 15.75 and the
        ' distance goes from 52.5 to 55.125. The geometry is not re-centered, and the next resize
        ' recomputes EscalaX, dropping the zoom.
        EscalaX *= (1 + e.Delta / 120 * 0.05)
        Dim Angulo As Double = Slider1.Value
        Angulo = Angulo / 180 * Pi
        Dim NuevaP As Point3D
        NuevaP.X = -Sin(Angulo) * EscalaX * 3.5 + PiX
        NuevaP.Y = PiY
        NuevaP.Z = -Cos(Angulo) * EscalaX * 3.5
        Camara.Position = NuevaP
    End Sub

    ''' <summary>
    ''' Sets look direction and position from the slider's angle in degrees. IniciarVista passes
    ''' Nothing for both arguments, so neither may be used here.
    ''' </summary>
    Private Sub Slider1_ValueChanged(sender As Object, e As RoutedPropertyChangedEventArgs(Of Double)) Handles Slider1.ValueChanged
        Dim Angulo As Double = Slider1.Value
        Angulo = Angulo / 180 * Pi
        Dim NuevaP As Point3D
        ' A horizontal unit vector: at 180 degrees it is (0, 0, -1), looking toward negative Z.
        NuevaP.X = Sin(Angulo)
        NuevaP.Y = 0
        NuevaP.Z = Cos(Angulo)
        Camara.LookDirection = NuevaP
        ' Position is (PiX, PiY, 0) minus EscalaX times 3.5 along the look direction, so the
        ' slider orbits the camera around that point; at 90 degrees with EscalaX 15 and no pan it
        ' sits at (-52.5, 0, 0).
        NuevaP.X = -Sin(Angulo) * EscalaX * 3.5 + PiX
        NuevaP.Y = PiY
        NuevaP.Z = -Cos(Angulo) * EscalaX * 3.5
        Camara.Position = NuevaP
    End Sub

    ''' <summary>
    ''' Any size change rebuilds the scene, which also resets the pan and recomputes EscalaX.
    ''' </summary>
    Private Sub Me_SizeChanged(sender As Object, e As SizeChangedEventArgs) Handles Me.SizeChanged
        ' SizeChanged can fire during the first layout, before Loaded has created and filled
        ' DataTable1, when a rebuild would fail on the missing table.
        If Not Me.IsLoaded Then Return
        IniciarVista()
    End Sub

    ''' <summary>
    ''' Maps a color name to a Color by matching it against the listed names.
    ''' </summary>
    Function StringToColor(ByVal Texto As String) As Color
        ' Returned when no case matches, giving a fully transparent brush, so the solid does not
        ' show.
        StringToColor = Colors.Transparent

        Select Case Texto
            Case "AliceBlue"
                StringToColor = Colors.AliceBlue
            Case "AntiqueWhite"
                StringToColor = Colors.AntiqueWhite
            Case "Aqua"
                StringToColor = Colors.Aqua
            Case "Aquamarine"
                StringToColor = Colors.Aquamarine
            Case "Azure"
                StringToColor = Colors.Azure
            Case "Beige"
                StringToColor = Colors.Beige
            Case "Bisque"
                StringToColor = Colors.Bisque
            Case "Black"
                StringToColor = Colors.Black
            Case "BlanchedAlmond"
                StringToColor = Colors.BlanchedAlmond
            Case "Blue"
                StringToColor = Colors.Blue
            Case "BlueW2000"
                ' The one name not taken from Colors; it builds an opaque color from fixed RGB
                ' values.
                StringToColor = Color.FromArgb(255, 58, 110, 165) ' RGB Value of W2000 blue
            Case "BlueViolet"
                StringToColor = Colors.BlueViolet
            Case "Brown"
                StringToColor = Colors.Brown
            Case "BurlyWood"
                StringToColor = Colors.BurlyWood
            Case "CadetBlue"
                StringToColor = Colors.CadetBlue
            Case "Chartreuse"
                StringToColor = Colors.Chartreuse
            Case "Chocolate"
                StringToColor = Colors.Chocolate
            Case "Coral"
                StringToColor = Colors.Coral
            Case "CornflowerBlue"
                StringToColor = Colors.CornflowerBlue
            Case "Cornsilk"
                StringToColor = Colors.Cornsilk
            Case "Crimson"
                StringToColor = Colors.Crimson
            Case "Cyan"
                StringToColor = Colors.Cyan
            Case "DarkBlue"
                StringToColor = Colors.DarkBlue
            Case "DarkCyan"
                StringToColor = Colors.DarkCyan
            Case "DarkGoldenrod"
                StringToColor = Colors.DarkGoldenrod
            Case "DarkGray"
                StringToColor = Colors.DarkGray
            Case "DarkGreen"
                StringToColor = Colors.DarkGreen
            Case "DarkKhaki"
                StringToColor = Colors.DarkKhaki
            Case "DarkMagenta"
                StringToColor = Colors.DarkMagenta
            Case "DarkOliveGreen"
                StringToColor = Colors.DarkOliveGreen
            Case "DarkOrange"
                StringToColor = Colors.DarkOrange
            Case "DarkOrchid"
                StringToColor = Colors.DarkOrchid
            Case "DarkRed"
                StringToColor = Colors.DarkRed
            Case "DarkSalmon"
                StringToColor = Colors.DarkSalmon
            Case "DarkSeaGreen"
                StringToColor = Colors.DarkSeaGreen
            Case "DarkSlateBlue"
                StringToColor = Colors.DarkSlateBlue
            Case "DarkSlateGray"
                StringToColor = Colors.DarkSlateGray
            Case "DarkTurquoise"
                StringToColor = Colors.DarkTurquoise
            Case "DarkViolet"
                StringToColor = Colors.DarkViolet
            Case "DeepPink"
                StringToColor = Colors.DeepPink
            Case "DeepSkyBlue"
                StringToColor = Colors.DeepSkyBlue
            Case "DimGray"
                StringToColor = Colors.DimGray
            Case "DodgerBlue"
                StringToColor = Colors.DodgerBlue
            Case "Firebrick"
                StringToColor = Colors.Firebrick
            Case "FloralWhite"
                StringToColor = Colors.FloralWhite
            Case "ForestGreen"
                StringToColor = Colors.ForestGreen
            Case "Fuchsia"
                StringToColor = Colors.Fuchsia
            Case "Gainsboro"
                StringToColor = Colors.Gainsboro
            Case "GhostWhite"
                StringToColor = Colors.GhostWhite
            Case "Gold"
                StringToColor = Colors.Gold
            Case "Goldenrod"
                StringToColor = Colors.Goldenrod
            Case "Gray"
                StringToColor = Colors.Gray
            Case "Green"
                StringToColor = Colors.Green
            Case "GreenYellow"
                StringToColor = Colors.GreenYellow
            Case "Honeydew"
                StringToColor = Colors.Honeydew
            Case "HotPink"
                StringToColor = Colors.HotPink
            Case "IndianRed"
                StringToColor = Colors.IndianRed
            Case "Indigo"
                StringToColor = Colors.Indigo
            Case "Ivory"
                StringToColor = Colors.Ivory
            Case "Khaki"
                StringToColor = Colors.Khaki
            Case "Lavender"
                StringToColor = Colors.Lavender
            Case "LavenderBlush"
                StringToColor = Colors.LavenderBlush
            Case "LawnGreen"
                StringToColor = Colors.LawnGreen
            Case "LemonChiffon"
                StringToColor = Colors.LemonChiffon
            Case "LightBlue"
                StringToColor = Colors.LightBlue
            Case "LightCoral"
                StringToColor = Colors.LightCoral
            Case "LightCyan"
                StringToColor = Colors.LightCyan
            Case "LightGoldenrodYellow"
                StringToColor = Colors.LightGoldenrodYellow
            Case "LightGreen"
                StringToColor = Colors.LightGreen
            Case "LightGray"
                StringToColor = Colors.LightGray
            Case "LightPink"
                StringToColor = Colors.LightPink
            Case "LightSalmon"
                StringToColor = Colors.LightSalmon
            Case "LightSeaGreen"
                StringToColor = Colors.LightSeaGreen
            Case "LightSkyBlue"
                StringToColor = Colors.LightSkyBlue
            Case "LightSlateGray"
                StringToColor = Colors.LightSlateGray
            Case "LightSteelBlue"
                StringToColor = Colors.LightSteelBlue
            Case "LightYellow"
                StringToColor = Colors.LightYellow
            Case "Lime"
                StringToColor = Colors.Lime
            Case "LimeGreen"
                StringToColor = Colors.LimeGreen
            Case "Linen"
                StringToColor = Colors.Linen
            Case "Magenta"
                StringToColor = Colors.Magenta
            Case "Maroon"
                StringToColor = Colors.Maroon
            Case "MediumAquamarine"
                StringToColor = Colors.MediumAquamarine
            Case "MediumBlue"
                StringToColor = Colors.MediumBlue
            Case "MediumOrchid"
                StringToColor = Colors.MediumOrchid
            Case "MediumPurple"
                StringToColor = Colors.MediumPurple
            Case "MediumSeaGreen"
                StringToColor = Colors.MediumSeaGreen
            Case "MediumSlateBlue"
                StringToColor = Colors.MediumSlateBlue
            Case "MediumSpringGreen"
                StringToColor = Colors.MediumSpringGreen
            Case "MediumTurquoise"
                StringToColor = Colors.MediumTurquoise
            Case "MediumVioletRed"
                StringToColor = Colors.MediumVioletRed
            Case "MidnightBlue"
                StringToColor = Colors.MidnightBlue
            Case "MintCream"
                StringToColor = Colors.MintCream
            Case "MistyRose"
                StringToColor = Colors.MistyRose
            Case "Moccasin"
                StringToColor = Colors.Moccasin
            Case "NavajoWhite"
                StringToColor = Colors.NavajoWhite
            Case "Navy"
                StringToColor = Colors.Navy
            Case "OldLace"
                StringToColor = Colors.OldLace
            Case "Olive"
                StringToColor = Colors.Olive
            Case "OliveDrab"
                StringToColor = Colors.OliveDrab
            Case "Orange"
                StringToColor = Colors.Orange
            Case "OrangeRed"
                StringToColor = Colors.OrangeRed
            Case "Orchid"
                StringToColor = Colors.Orchid
            Case "PaleGoldenrod"
                StringToColor = Colors.PaleGoldenrod
            Case "PaleGreen"
                StringToColor = Colors.PaleGreen
            Case "PaleTurquoise"
                StringToColor = Colors.PaleTurquoise
            Case "PaleVioletRed"
                StringToColor = Colors.PaleVioletRed
            Case "PapayaWhip"
                StringToColor = Colors.PapayaWhip
            Case "PeachPuff"
                StringToColor = Colors.PeachPuff
            Case "Peru"
                StringToColor = Colors.Peru
            Case "Pink"
                StringToColor = Colors.Pink
            Case "Plum"
                StringToColor = Colors.Plum
            Case "PowderBlue"
                StringToColor = Colors.PowderBlue
            Case "Purple"
                StringToColor = Colors.Purple
            Case "Red"
                StringToColor = Colors.Red
            Case "RosyBrown"
                StringToColor = Colors.RosyBrown
            Case "RoyalBlue"
                StringToColor = Colors.RoyalBlue
            Case "SaddleBrown"
                StringToColor = Colors.SaddleBrown
            Case "Salmon"
                StringToColor = Colors.Salmon
            Case "SandyBrown"
                StringToColor = Colors.SandyBrown
            Case "SeaGreen"
                StringToColor = Colors.SeaGreen
            ' The key is spelled Seashell while the Colors property is SeaShell; a row must use
            ' the key's spelling.
            Case "Seashell"
                StringToColor = Colors.SeaShell
            Case "Sienna"
                StringToColor = Colors.Sienna
            Case "Silver"
                StringToColor = Colors.Silver
            Case "SkyBlue"
                StringToColor = Colors.SkyBlue
            Case "SlateBlue"
                StringToColor = Colors.SlateBlue
            Case "SlateGray"
                StringToColor = Colors.SlateGray
            Case "Snow"
                StringToColor = Colors.Snow
            Case "SpringGreen"
                StringToColor = Colors.SpringGreen
            Case "SteelBlue"
                StringToColor = Colors.SteelBlue
            Case "Tan"
                StringToColor = Colors.Tan
            Case "Teal"
                StringToColor = Colors.Teal
            Case "Thistle"
                StringToColor = Colors.Thistle
            Case "Tomato"
                StringToColor = Colors.Tomato
            Case "Turquoise"
                StringToColor = Colors.Turquoise
            Case "Violet"
                StringToColor = Colors.Violet
            Case "Wheat"
                StringToColor = Colors.Wheat
            Case "White"
                StringToColor = Colors.White
            Case "WhiteSmoke"
                StringToColor = Colors.WhiteSmoke
            Case "Yellow"
                StringToColor = Colors.Yellow
            ' A name added to the table needs its own Case here, or it falls through to
            ' Transparent.
            Case "YellowGreen"
                StringToColor = Colors.YellowGreen
        End Select

    End Function

End Class
