/*
 * Stand-in for SMTC.dll: SMTC_ThermFromResist turns the resistance of a 10 kOhm (at 25 degC) NTC
 * thermistor with B = 3435 K into degrees Celsius: 1/T = 1/298.15 + ln(R/10000)/3435.
 * It returns -1, the error value the callers test for, when R is not a positive finite number or
 * the result lies outside -40..125 degC. It is written from its callers, not taken from SMTC.dll.
 */
#include <math.h>

double SMTC_ThermFromResist(double resist)
{
	double celsius;
	if (!(resist > 0) || isinf(resist))
		return -1;
	celsius = 1.0 / (1.0 / 298.15 + log(resist / 10000.0) / 3435.0) - 273.15;
	if (celsius < -40 || celsius > 125)
		return -1;
	return celsius;
}
