Stand-in for the donation check server: it refuses every registration.
#MPS.DCK.NF#
