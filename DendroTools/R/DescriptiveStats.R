# DendroTools: Descriptive Statistics.
# Reads DescriptiveStats_RData.txt (a header of the variable names, then one row per year; -99 is
# missing) and writes DescriptiveStats_ROut.txt: two header lines, then for each variable 13
# lines: name, minimum, 25th percentile, mean, median, 75th percentile, maximum, standard
# deviation, variance, skewness, kurtosis (psych), Shapiro-Wilk W and its p-value.
library(psych)
options(digits=15)
dat<-read.table("DescriptiveStats_RData.txt",header=TRUE,sep="\t",check.names=FALSE,quote="",comment.char="")
out<-file("DescriptiveStats_ROut.txt","w")
writeLines(c("Descriptive Statistics",""),out)
for (name in names(dat)) {
  x<-dat[[name]]
  x<-x[x!=-99]
  sw<-shapiro.test(x)
  q<-quantile(x,c(0.25,0.5,0.75),names=FALSE)
  writeLines(name,out)
  cat(min(x),q[1],mean(x),q[2],q[3],max(x),sd(x),var(x),skew(x),kurtosi(x),sw$statistic,sw$p.value,sep="\n",file=out)
}
close(out)
