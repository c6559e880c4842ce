namespace IDMObjects
{
}
