// The chart screens and their helpers name the picked object (currentDSOobject) without a
// using of their own: it is in scope for every file of the project.
global using static astro.DSODataForPlotting;
