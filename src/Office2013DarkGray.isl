<?xml version="1.0" encoding="utf-8"?>
<!-- Application style library of the main window (plainest form: a named, empty style set). -->
<styleLibrary name="Office2013DarkGray">
  <styleSets defaultStyleSet="Default">
    <styleSet name="Default" />
  </styleSets>
</styleLibrary>
